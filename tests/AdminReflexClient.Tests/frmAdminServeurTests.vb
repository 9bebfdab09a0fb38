''' <summary>
''' L'administration des bases sur le remplaçant de SQL Server : la liste des bases de la fenêtre
''' principale, et la fenêtre d'administration du serveur ouverte depuis la base cliente.
''' </summary>
<Collection("Serveur")>
Public Class frmAdminServeurTests

    ''' <summary>
    ''' The ServeurFixture instance is supplied by xUnit through the "Serveur" collection, so every
    ''' test class in that collection shares it and its tests do not run in parallel. Tests here
    ''' change its shared state (the client registry, lock and base rows, cube options) and put each
    ''' change back in a Finally block.
    ''' </summary>
    Private ReadOnly F As ServeurFixture

    ''' <summary>
    ''' xUnit passes the collection fixture to the constructor; each test gets a new instance of the
    ''' class but the same fixture.
    ''' </summary>
    Public Sub New(ByVal p_Fixture As ServeurFixture)
        F = p_Fixture
    End Sub

    ''' <summary>
    ''' frmMainAdmin lit les deux listes, puis se connecte à la base choisie avant d'en afficher le
    ''' serveur : les listes restent celles lues.
    ''' </summary>
    <Fact>
    Public Sub Listes_Des_Bases_Clientes_Et_Serveur()
        ' The first Connexion_Base_ERP call passes True and targets master, and the two base lists
        ' are filled while connected there. The second call switches to the client base, and the
        ' assertions check that this switch leaves ListeBases and ListeBasesServeur as they were
        ' read. Each list must hold exactly one name, the fixture's client or server base.
        Assert.Empty(ServeurFixture.Boites(Sub()
                                               Assert.True(F.AppLayer.Connexion_Base_ERP(F.Ligne_Base("master"), True, False))
                                               Assert.True(F.AppLayer.Fill_Liste_SQLServer_Bases, F.AppLayer.ErrorMsg)
                                               Assert.True(F.AppLayer.Connexion_Base_ERP(F.Ligne_Base(F.Base_Cliente), False, False), F.AppLayer.ErrorMsg)
                                           End Sub))
        Assert.Equal({F.Base_Cliente}, F.AppLayer.ListeBases.Cast(Of String))
        Assert.Equal({F.Base_Serveur}, F.AppLayer.ListeBasesServeur.Cast(Of String))
    End Sub

    ''' <summary>La fenêtre ne s'ouvre pas sur une base serveur absente, et dit pourquoi.</summary>
    <Fact>
    Public Sub Fenetre_Refusee_Sans_Base_Serveur()
        ' The window is created outside the Try so the Finally can always dispose it, even when
        ' Formulaire_Configurer fails.
        Dim l_Fenetre As New AdminReflexClient.frmAdminServeur
        Dim l_Boites As List(Of String) = Nothing
        Assert.True(F.AppLayer.Connexion_Base_ERP(F.Ligne_Base(F.Base_Cliente), False, False), F.AppLayer.ErrorMsg)
        ' Points the client base's registry at a server base name that is not created on the
        ' server, so Formulaire_Configurer must return False. The Finally writes F.Base_Serveur
        ' back before the next test, and the message assertion runs only after that restore.
        F.AppLayer.SauvegarderInfoBase("127.0.0.1," & F.Port, "srv_reflexclient_absente", "admin", False, "essais", False)
        Try
            l_Boites = ServeurFixture.Boites(Sub() Assert.False(l_Fenetre.Formulaire_Configurer(F.Bag, False)))
        Finally
            F.AppLayer.SauvegarderInfoBase("127.0.0.1," & F.Port, F.Base_Serveur, "admin", False, "essais", False)
            l_Fenetre.Dispose()
        End Try
        Assert.Contains(l_Boites, Function(b) b.Contains("La connexion avec la base serveur n'a pas pu être réalisée"))
    End Sub

    ''' <summary>
    ''' The first click must show no box, write "0" to srv_enabled (the default "1" is returned only
    ''' if the key is missing) and change the label. The Finally clicks again to put the server back
    ''' in service, ignoring any boxes, and only then checks the label for the restored state.
    ''' </summary>
    <Fact>
    Public Sub Bascule_De_Maintenance_Ecrite_Sur_Le_Serveur()
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            Dim btn As Button = f_Bouton(w, "btn_BasculerMaintenance")
            ' Opened before the click, this separate connection reads the registry value the
            ' window wrote through its own connection; it is terminated in the Finally.
            Dim l_Serveur As claAppServeur = f_Serveur()
            Try
                Assert.Empty(ServeurFixture.Boites(Sub() btn.PerformClick()))
                Assert.Equal("0", l_Serveur.LireRegistre("srv_enabled", "1"))
                Assert.Equal("Serveur en maintenance", ServeurFixture.Ctl(Of Label)(w, "lbl_Maintenance").Text)
            Finally
                ServeurFixture.Boites(Sub() btn.PerformClick())
                l_Serveur.Terminate()
            End Try
            Assert.Equal("Serveur en service", ServeurFixture.Ctl(Of Label)(w, "lbl_Maintenance").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Unchecking the crmd family must keep some rows but drop every crmd table. The DataSource is
    ''' read again after the change in case the grid was given a new view. The Finally re-checks the
    ''' box because the fixture's window may be reused.
    ''' </summary>
    <Fact>
    Public Sub Filtres_Des_Tables_Par_Famille()
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            Dim chk As CheckBox = ServeurFixture.Ctl(Of CheckBox)(w, "chk_FiltreTableData")
            Dim dv As DataView = CType(ServeurFixture.Ctl(Of DataGrid)(w, "gri_ListeTables").DataSource, DataView)
            Assert.Contains(dv.Cast(Of DataRowView), Function(r) CStr(r("name")).StartsWith("crmd"))
            Try
                Assert.Empty(ServeurFixture.Boites(Sub() chk.Checked = False))
                dv = CType(ServeurFixture.Ctl(Of DataGrid)(w, "gri_ListeTables").DataSource, DataView)
                Assert.True(dv.Count > 0)
                Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) CStr(r("name")).StartsWith("crmd"))
                ' Tables système (hors crm) masquées par défaut
                Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) Not CStr(r("name")).StartsWith("crm"))
            Finally
                ServeurFixture.Boites(Sub() chk.Checked = True)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Description, organisation et options de cubes (celles de la licence d'évaluation) du serveur,
    ''' chacune par son bouton, relues par une autre connexion au serveur.
    ''' </summary>
    <Fact>
    Public Sub Caracteristiques_Et_Options_Du_Serveur()
        ' Runs inside Boites so that any box raised while enabling every cube option is captured;
        ' the test takes the first licensed cube as the one it toggles.
        Assert.Empty(ServeurFixture.Boites(Sub() claAppCubeProvider.Autoriser_Toutes_Options_Cube(F.Bag)))
        ' The test reads this cube back at the end and compares it with the state it sets on item
        ' 0 of the checked list below.
        Dim l_Cube As eTypeCube = claAppCubeProvider.Liste_Cube_Licence(0)
        Dim l_Option As Boolean
        Try
            Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_SrvBaseDescription").BoxText = "Serveur du siège"
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_SrvOrganisation").BoxText = "Société Martin"
                Dim chk As CheckedListBox = ServeurFixture.Ctl(Of CheckedListBox)(w, "chklis_Serveur_Cubes")
                ' Inverting the current state guarantees the save is a real change; for example,
                ' if item 0 starts unchecked, l_Option is True and True must be read back.
                l_Option = Not chk.GetItemChecked(0)
                chk.SetItemChecked(0, l_Option)
                Dim l_Boites As List(Of String) = ServeurFixture.Boites(Sub()
                                                                            f_Bouton(w, "btn_ModifierSrvBaseDescription").PerformClick()
                                                                            f_Bouton(w, "btn_ModifierSrvOrganisation").PerformClick()
                                                                            f_Bouton(w, "btn_ModifierOptions").PerformClick()
                                                                        End Sub)
                ' Each of the three buttons is expected to report its own success, so exactly
                ' three matching boxes are required, not at least one.
                Assert.Equal(3, l_Boites.Where(Function(b) b.Contains("La mise à jour de la base a été réalisée avec succès.")).Count)
            End Using
        Finally
            ' The licence lists are reached through the type and cleared in the Finally, so the
            ' options enabled above do not leak into later tests.
            claAppCubeProvider.Liste_Cube_Licence.Clear()
            claAppCubeProvider.dt_CubeInfoLicence.Clear()
        End Try
        ' The values are checked through a new claAppServeur connection after the window is
        ' disposed, so they come from the server and not from the window's controls.
        Dim l_Serveur As claAppServeur = f_Serveur()
        Try
            Assert.Equal("Serveur du siège", l_Serveur.Srv_Base_Description)
            Assert.Equal("Société Martin", l_Serveur.Srv_Organisation)
            Assert.Equal(l_Option, l_Serveur.LireOptionCube(l_Cube))
        Finally
            l_Serveur.Terminate()
        End Try
    End Sub

    ''' <summary>
    ''' Les préférences des postes clients sont écrites au registre du serveur ; relues par une
    ''' nouvelle fenêtre (l'unité y compris), elles sont écrites à nouveau telles quelles.
    ''' </summary>
    <Fact>
    Public Sub Preferences_Enregistrees_Puis_Relues()
        ' The unit is set through SelectedValue as the integer of the enum member, which is also
        ' how it is expected in the registry ("autosync_pref_opport_indic_unite" holds that
        ' integer as text).
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_NbJours_Alerte").BoxText = "12"
            ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_pref_opport_indic_lib").BoxText = "Tonnage"
            ServeurFixture.Ctl(Of CalreVo.Controls.VSComboBox)(w, "cbo_pref_opport_indic_unite").SelectedValue = CInt(eCubeStyleMesure.mesure_poids_tonnes)
            ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_AdminEmail").BoxText = "admin@exemple.fr"
            ' Assert.Single requires exactly one box, the success message, from the save.
            Assert.Contains("La mise à jour de la base a été réalisée avec succès.", Assert.Single(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_Sauvegarder_Preferences").PerformClick())))
            ' A second window reloads the preferences, shows the saved label and saves again. The
            ' registry checks after both windows close prove that the reload round-trips every
            ' value, including the unit, unchanged.
            Using l_Fenetre As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
                Assert.Equal("Tonnage", ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(l_Fenetre, "txt_pref_opport_indic_lib").BoxText)
                Assert.Contains("La mise à jour de la base a été réalisée avec succès.", Assert.Single(ServeurFixture.Boites(Sub() f_Bouton(l_Fenetre, "btn_Sauvegarder_Preferences").PerformClick())))
            End Using
        End Using
        Dim l_Serveur As claAppServeur = f_Serveur()
        Try
            ' LireRegistre is given "" as the default, so a missing key fails the comparison
            ' instead of matching.
            Assert.Equal("12", l_Serveur.LireRegistre("autosync_pref_nb_jours_warning_synchro", ""))
            Assert.Equal(CInt(eCubeStyleMesure.mesure_poids_tonnes).ToString, l_Serveur.LireRegistre("autosync_pref_opport_indic_unite", ""))
            Assert.Equal("admin@exemple.fr", l_Serveur.LireRegistre("autosync_pref_adminemail", ""))
        Finally
            l_Serveur.Terminate()
        End Try
    End Sub

    ''' <summary>Le courriel de test part vers l'administrateur par le serveur SMTP des préférences.</summary>
    <Fact>
    Public Sub Courriel_De_Test_Envoye()
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            ' The SMTP port comes from the test host's mail configuration section, so the window's
            ' send and the local debugging server use the same port. The server prints each
            ' received message to standard output, which is redirected here.
            Dim l_Port As Integer = CType(Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), Net.Configuration.SmtpSection).Network.Port
            Dim l_Smtp As Process = Process.Start(New ProcessStartInfo("python3", "-u -m smtpd -n -c DebuggingServer 127.0.0.1:" & l_Port) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim l_Boites As List(Of String)
            Try
                ' Polls up to 50 times, 100 ms apart (about 5 seconds), until a TCP connection to
                ' the port succeeds. A failed attempt throws SocketException and is retried; if
                ' all 50 fail the loop ends quietly and the send is tried anyway.
                For l_Essai As Integer = 1 To 50
                    Try
                        Using l_Client As New Net.Sockets.TcpClient("127.0.0.1", l_Port)
                        End Using
                        Exit For
                    Catch ex As Net.Sockets.SocketException
                        Threading.Thread.Sleep(100)
                    End Try
                Next
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_SmtpServer").BoxText = "127.0.0.1"
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_AdminEmail").BoxText = "admin@exemple.fr"
                l_Boites = ServeurFixture.Boites(Sub() f_Bouton(w, "btn_Envoi_Mail_Test").PerformClick())
            Finally
                ' The pause gives the debugging server time to print the message before it is
                ' killed. The output read after Kill is what it had already written to the
                ' redirected stream.
                Threading.Thread.Sleep(500)
                l_Smtp.Kill()
            End Try
            Assert.Contains("Un email a été envoyé avec succès.", Assert.Single(l_Boites))
            ' The recipient header in the server's output proves the mail was actually delivered
            ' to the local SMTP server, not only that the window reported success.
            Assert.Contains("To: admin@exemple.fr", l_Smtp.StandardOutput.ReadToEnd())
        End Using
    End Sub

    ''' <summary>Le verrou de synchronisation posé par un poste est levé par son bouton, une fois coché.</summary>
    <Fact>
    Public Sub Verrou_De_Synchronisation_Supprime()
        ' Inserts a SYNC lock row for base 2 directly on the server before the window opens, so
        ' the window reads it on load. The Finally deletes every crmx_lock row whether or not the
        ' button removed it.
        F.Executer_Serveur("INSERT INTO crmx_lock (type_lock, id_base, date_lock) VALUES ('SYNC', 2, GETDATE())")
        Try
            Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
                Assert.Equal("Verrou de synchronisation posé", ServeurFixture.Ctl(Of Label)(w, "lbl_Lock").Text)
                ' Les lignes du verrou, jusqu'au propriétaire, tiennent dans leur étiquette, elle dans son cadre
                Dim lbl As Label = ServeurFixture.Ctl(Of Label)(w, "lbl_ComMaintenance")
                Assert.Contains("Nom du propriétaire", lbl.Text)
                ' Both conditions must hold: the measured height of the trimmed text fits the
                ' label's client area, and the label's bottom edge lies inside its parent.
                Assert.True(TextRenderer.MeasureText(lbl.Text.TrimEnd(), lbl.Font).Height <= lbl.ClientSize.Height AndAlso lbl.Bottom <= lbl.Parent.ClientSize.Height)
                Dim btn As Button = f_Bouton(w, "btn_SupprLock")
                ServeurFixture.Ctl(Of CheckBox)(w, "chk_SupprLock").Checked = True
                ' The removal button must become enabled once its confirmation box is checked.
                Assert.True(btn.Enabled)
                Assert.Contains(ServeurFixture.Boites(Sub() btn.PerformClick(), True), Function(b) b.Contains("Le lock a été supprimé avec succès."))
                Assert.Equal("Pas de verrou de synchronisation", ServeurFixture.Ctl(Of Label)(w, "lbl_Lock").Text)
            End Using
            Dim l_Serveur As claAppServeur = f_Serveur()
            ' A fresh server connection is opened after the window closes, and the test expects
            ' Read_Lock to return True there.
            Assert.True(l_Serveur.Read_Lock)
            l_Serveur.Terminate()
        Finally
            F.Executer_Serveur("DELETE FROM crmx_lock")
        End Try
    End Sub

    ''' <summary>
    ''' Bases déclarées : les inactives cachées jusqu'à leur case, la recherche par le début du nom
    ''' de machine (bouton ou Entrée), puis sa remise à zéro.
    ''' </summary>
    <Fact>
    Public Sub Bases_Filtrees_Par_Machine_Et_Activite()
        ' The fixture's declared bases are expected to be ATELIER (active) and BUREAU (inactive),
        ' in that row order. The helper joins the nom_machine of each visible row so a whole
        ' filtered state can be compared in one assertion.
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            Dim dv As DataView = CType(ServeurFixture.Ctl(Of DataGrid)(w, "gri_ListeBases").DataSource, DataView)
            Dim f_Machines As Func(Of String) = Function() String.Join(" ", dv.Cast(Of DataRowView).Select(Function(r) CStr(r("nom_machine"))))
            Dim txt As CalreVo.Controls.VSTextBox = ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_FiltreBaseMachine")
            Dim chk As CheckBox = ServeurFixture.Ctl(Of CheckBox)(w, "chk_FiltreBaseInactive")
            Assert.Equal("ATELIER", f_Machines())
            Try
                Assert.Empty(ServeurFixture.Boites(Sub() chk.Checked = True))
                Assert.Equal("ATELIER BUREAU", f_Machines())
                ' A lowercase prefix must match BUREAU, so the search is expected to ignore case
                ' and to match from the start of the machine name.
                txt.BoxText = "bur"
                Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_RechercherMachine").PerformClick()))
                Assert.Equal("BUREAU", f_Machines())
                txt.BoxText = "ATELIER"
                ' Enter is delivered by calling the KeyPress handler directly, which runs the same
                ' search as the button.
                Assert.Empty(ServeurFixture.Boites(Sub() f_Evenement(w, "txt_FiltreBaseMachine_KeyPress", txt, New KeyPressEventArgs(ChrW(Keys.Enter)))))
                Assert.Equal("ATELIER", f_Machines())
                ' The reset must clear only the machine search and keep inactive bases shown,
                ' giving both names again.
                Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_InitRechercherMachine").PerformClick()))
                Assert.Equal("ATELIER BUREAU", f_Machines())
            Finally
                ' Clears the search text and hides inactive bases again.
                txt.BoxText = ""
                ServeurFixture.Boites(Sub() chk.Checked = False)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Sessions : chargées à la première visite de l'onglet, filtrées par numéro (Entrée), par
    ''' base et par dates, les erreurs seules ou sans les sessions de documents, puis remises à zéro.
    ''' </summary>
    <Fact>
    Public Sub Sessions_Filtrees()
        ' The session grid is filled only when its tab is first visited, so each count is read
        ' through a fresh DataSource lookup.
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            Dim ong As TabControl = ServeurFixture.Ctl(Of TabControl)(w, "Ongr_AdminServeur")
            ' Les sessions de la fixture (une reconstruction du serveur en ajoute d'autres)
            Dim f_Sessions As Func(Of String) = Function() String.Join(" ", CType(ServeurFixture.Ctl(Of DataGrid)(w, "gri_ListeSession").DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CInt(r("id_session"))).Where(Function(i) i <= 3))
            ' Runs a click and asserts that it raised no box.
            Dim f_Cliquer As Action(Of String) = Sub(n) Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, n).PerformClick()))
            Try
                ong.SelectedTab = ServeurFixture.Ctl(Of TabPage)(w, "ong_Sessions")
                ' Setting SelectedTab in code does not raise the TabControl's Click, so the
                ' handler that loads the sessions is invoked directly.
                Assert.Empty(ServeurFixture.Boites(Sub() f_Evenement(w, "Ongr_AdminServeur_Click", ong, EventArgs.Empty)))
                ' Sessions are expected newest first; each later step narrows this list. Base 1
                ' keeps sessions 2 and 1; a start date five days ago keeps 3 and 2; errors only
                ' keeps 3. Clearing the document box then leaves nothing, and the reset must also
                ' undo the date and both boxes to give "3 2 1" again.
                Assert.Equal("3 2 1", f_Sessions())
                Dim txtId As CalreVo.Controls.VSTextBox = ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_FiltreSessionId")
                txtId.BoxText = "2"
                Assert.Empty(ServeurFixture.Boites(Sub() f_Evenement(w, "txt_FiltreSessionId_KeyPress", txtId, New KeyPressEventArgs(ChrW(Keys.Enter)))))
                Assert.Equal("2", f_Sessions())
                f_Cliquer("btn_InitRechercherSession")
                Assert.Equal("3 2 1", f_Sessions())
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_FiltreSessionBase").BoxText = "1"
                f_Cliquer("btn_RechercherSession")
                Assert.Equal("2 1", f_Sessions())
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_FiltreSessionBase").BoxText = ""
                Dim dat As CalreVo.Controls.VSDateTimeBox = ServeurFixture.Ctl(Of CalreVo.Controls.VSDateTimeBox)(w, "dat_FiltreSessionDebut")
                ' The new date is applied only through the Validated handler, invoked next as the
                ' control would after losing focus.
                dat.BoxDate = Today.AddDays(-5)
                Assert.Empty(ServeurFixture.Boites(Sub() f_Evenement(w, "dat_FiltreSession_x_Validated", dat, EventArgs.Empty)))
                Assert.Equal("3 2", f_Sessions())
                Assert.Empty(ServeurFixture.Boites(Sub() ServeurFixture.Ctl(Of CheckBox)(w, "chk_FiltreSessionErreur").Checked = True))
                Assert.Equal("3", f_Sessions())
                Assert.Empty(ServeurFixture.Boites(Sub() ServeurFixture.Ctl(Of CheckBox)(w, "chk_FiltreSessionDoc").Checked = False))
                Assert.Equal("", f_Sessions())
                f_Cliquer("btn_InitRechercherSession")
                Assert.Equal("3 2 1", f_Sessions())
            Finally
                ' Puts the General tab back so the next test sees the window as it opened.
                ong.SelectedTab = ServeurFixture.Ctl(Of TabPage)(w, "ong_General")
            End Try
        End Using
    End Sub

    ''' <summary>Historique des modifications : filtré par session (Entrée) ou par base, puis remis à zéro.</summary>
    <Fact>
    Public Sub Historique_Des_Modifications_Filtre()
        ' The history grid is bound to a DataSet rather than a DataView, so the count is the row
        ' count of its first table.
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            Dim ong As TabControl = ServeurFixture.Ctl(Of TabControl)(w, "Ongr_AdminServeur")
            Dim f_Nb As Func(Of Integer) = Function() CType(ServeurFixture.Ctl(Of DataGrid)(w, "gri_ListeModifHisto").DataSource, DataSet).Tables(0).Rows.Count
            Try
                ong.SelectedTab = ServeurFixture.Ctl(Of TabPage)(w, "ong_Histo")
                ' The reset is clicked first so the count starts from the unfiltered history,
                ' which holds one fixture row. Session 1 matches none of it, while base 1 matches
                ' it. Base 2 with the key search button matches nothing, and each reset brings the
                ' single row back.
                Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_InitRechercherModifHisto").PerformClick()))
                Assert.Equal(1, f_Nb())
                Dim txt As CalreVo.Controls.VSTextBox = ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_FiltreModifHistoSession")
                txt.BoxText = "1"
                Assert.Empty(ServeurFixture.Boites(Sub() f_Evenement(w, "txt_FiltreModifHisto_x_KeyPress", txt, New KeyPressEventArgs(ChrW(Keys.Enter)))))
                Assert.Equal(0, f_Nb())
                txt.BoxText = ""
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_FiltreModifHistoBase").BoxText = "1"
                Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_RechercherModifHisto").PerformClick()))
                Assert.Equal(1, f_Nb())
                ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(w, "txt_FiltreModifHistoBase").BoxText = "2"
                Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_RechercherModifHistoCle").PerformClick()))
                Assert.Equal(0, f_Nb())
                Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_InitRechercherModifHisto").PerformClick()))
                Assert.Equal(1, f_Nb())
                Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(w, "btn_InitRechercherModifHistoCle").PerformClick()))
                Assert.Equal(1, f_Nb())
            Finally
                ong.SelectedTab = ServeurFixture.Ctl(Of TabPage)(w, "ong_General")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Les bases, les tables et les statistiques, chacune depuis son onglet : l'aperçu fermé sans imprimer, puis
    ''' imprimé depuis l'aperçu sur l'imprimante PDF par défaut ; le PDF tient ce que l'aperçu montre : les lignes
    ''' (la dernière table sur la seconde page), le titre des statistiques et le pied de page (« fl » et « fi » y
    ''' sont des ligatures que pdftotext lit mal : les mots attendus n'en ont pas).
    ''' </summary>
    <Fact>
    Public Sub Impression_Des_Bases_Tables_Et_Statistiques()
        Using w As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            Dim ong As TabControl = ServeurFixture.Ctl(Of TabControl)(w, "Ongr_AdminServeur")
            ' PrintDocument1 is read as a non-public instance property so the test can count the
            ' pages each print button produces.
            Dim l_Document As Drawing.Printing.PrintDocument = CType(GetType(AdminReflexClient.frmAdminServeur).GetProperty("PrintDocument1", Prive).GetValue(w), Drawing.Printing.PrintDocument)
            Dim l_Tables As DataView = CType(ServeurFixture.Ctl(Of DataGrid)(w, "gri_ListeTables").DataSource, DataView)
            ' L'aperçu prend l'icône de la fenêtre principale du programme
            Dim l_Principale As New AdminReflexClient.frmMainAdmin
            ' Prive in this class has no Static flag, so it is added to reach the shared
            ' _DefInstance field. The Finally sets it back to Nothing and disposes the form so no
            ' later test finds it.
            GetType(AdminReflexClient.frmMainAdmin).GetField("_DefInstance", Prive Or Reflection.BindingFlags.Static).SetValue(Nothing, l_Principale)
            Try
                ' Each entry holds the tab, its print button and a text the PDF must contain. For
                ' tables that text is the name of the last row in the view whose name has no "f".
                ' For statistics it is the tab's own title.
                For Each l_Onglet In {({"ong_Bases", "btn_BasesImprimer", "ATELIER"}), ({"ong_Tables", "btn_TablesImprimer", CStr(l_Tables.Cast(Of DataRowView).Last(Function(r) Not CStr(r("name")).Contains("f"))("name"))}), ({"ong_Stats", "btn_StatsImprimer", ServeurFixture.Ctl(Of TabPage)(w, "ong_Stats").Text})}
                    ong.SelectedTab = ServeurFixture.Ctl(Of TabPage)(w, l_Onglet(0))
                    Dim l_Pages As Integer = 0
                    ' Counts pages through a PrintPage handler added only around the first click
                    ' and removed in the Finally, so each tab counts only its own pages and
                    ' handlers do not pile up across iterations.
                    Dim l_Compter As Drawing.Printing.PrintPageEventHandler = Sub(o, e) l_Pages += 1
                    AddHandler l_Document.PrintPage, l_Compter
                    Try
                        ' The first click must raise exactly one box and lay out at least one
                        ' page.
                        Assert.Single(ServeurFixture.Boites(Sub() f_Bouton(w, l_Onglet(1)).PerformClick()))
                    Finally
                        RemoveHandler l_Document.PrintPage, l_Compter
                    End Try
                    Assert.True(l_Pages > 0, l_Onglet(1))
                    ' The second click prints from the preview. Every tab's PDF must also contain
                    ' "Client-Administration" and today's short date.
                    Dim l_Texte As String = f_Imprimer_Apercu(f_Bouton(w, l_Onglet(1)))
                    For Each l_Attendu As String In {l_Onglet(2), "Client-Administration", Today.ToShortDateString}
                        Assert.True(l_Texte.Contains(l_Attendu), l_Onglet(1) & " : " & l_Attendu & vbLf & l_Texte)
                    Next
                Next
            Finally
                GetType(AdminReflexClient.frmMainAdmin).GetField("_DefInstance", Prive Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
                l_Principale.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>Une base ERP déclarée sur le serveur s'administre depuis sa ligne : frmAdminClient s'ouvre sur elle.</summary>
    <Fact>
    Public Sub Administration_D_Une_Base_ERP_Declaree()
        ' @p0 and @p1 receive the server address and the client base name, so this base row
        ' designates the fixture's client base. The type_client value 'erp' is what the test later
        ' searches for. The Finally deletes row 3 even if the window fails.
        F.Executer_Serveur("INSERT INTO crmx_base (id_base, nom_base, nom_machine, nom_proprietaire, actif, id_session_sync, sync_a_distance, type_client, type_moteur, datasourcename, databasename, login, password) " &
                           "VALUES (3, 'ERP', 'POSTE-ERP', 'martin', 1, 0, 0, 'erp', 'sql', @p0, @p1, 'sa', '')", "127.0.0.1," & F.Port, F.Base_Cliente)
        Using l_Fenetre As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
            Try
                Dim btn As Button = f_Bouton(l_Fenetre, "btn_Administrer")
                Dim gri As DataGrid = ServeurFixture.Ctl(Of DataGrid)(l_Fenetre, "gri_ListeBases")
                ' FindIndex returns -1 when no row has type_client "erp", which the next assertion
                ' rejects.
                Dim l_Ligne As Integer = CType(gri.DataSource, DataView).Cast(Of DataRowView).ToList.FindIndex(Function(r) CStr(r("type_client")) = "erp")
                Assert.True(l_Ligne >= 0)
                ' La ligne choisie (et peinte) montre le bouton, que seules les bases non standard ont
                gri.UnSelect(gri.CurrentRowIndex)
                gri.CurrentRowIndex = l_Ligne
                gri.Select(l_Ligne)
                ' Refresh and DoEvents let the grid paint the selected row before the button's
                ' visibility is checked.
                gri.Refresh()
                Application.DoEvents()
                Assert.True(btn.Visible)
                Dim l_Ouvertes As New List(Of Form)
                ' Every 300 ms the timer closes any modal frmAdminClient and records it, so the
                ' click can return; the test then requires that exactly one such window opened and
                ' no box appeared.
                Using l_Minuterie As New Timer With {.Interval = 300}
                    AddHandler l_Minuterie.Tick, Sub()
                                                     For Each l_Form As Form In Application.OpenForms.OfType(Of AdminReflexClient.frmAdminClient).Where(Function(fm) fm.Modal).ToList
                                                         l_Ouvertes.Add(l_Form)
                                                         l_Form.Close()
                                                     Next
                                                 End Sub
                    l_Minuterie.Start()
                    Dim l_Boites As List(Of String) = ServeurFixture.Boites(Sub() btn.PerformClick())
                    Assert.Empty(l_Boites)
                End Using
                Assert.Single(l_Ouvertes)
                ' After the administration window closes, the application's client base must still
                ' be the fixture's own.
                Assert.Equal(F.Base_Cliente, F.AppLayer.Nom_BaseClient)
            Finally
                F.Executer_Serveur("DELETE FROM crmx_base WHERE id_base = 3")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Depuis le poste client, le serveur est vidé puis reconstruit à partir de la base cliente
    ''' (confirmé) ; la fenêtre relit ensuite le serveur.
    ''' </summary>
    <Fact>
    Public Sub Reconstruction_Du_Serveur_Depuis_Le_Poste_Client()
        Using l_Fenetre As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
                        ' The confirmation box must be checked before the rebuild button is
                        ' clicked.
                        ServeurFixture.Ctl(Of CheckBox)(l_Fenetre, "chk_InitBaseServeur").Checked = True
            Dim l_Boites As List(Of String) = ServeurFixture.Boites(Sub() f_Bouton(l_Fenetre, "btn_InitBaseServeur").PerformClick(), True)
            Assert.True(l_Boites.Any(Function(b) b.Contains("La reconstruction du serveur s'est terminée avec succès")), String.Join(vbLf, l_Boites))
            ' The rebuild must report success, and no box may contain "Connection" or "Internal
            ' error".
            Assert.DoesNotContain(l_Boites, Function(b) b.Contains("Connection") OrElse b.Contains("Internal error"))
        End Using
    End Sub

    ''' <summary>
    ''' Serveur local (onglet serveur de frmMainAdmin) : la fenêtre s'ouvre par l'instance SQL
    ''' Server du poste, et l'export XML y écrit chaque table, pièces jointes comprises, dans le
    ''' dossier des sauvegardes.
    ''' </summary>
    <Fact>
    Public Sub Export_XML_Du_Serveur_Local()
        ' The backup folder is written to the server registry through a separate connection, which
        ' is terminated before the local window opens, so the window reads the new folder.
        Dim l_Dossier As String = IO.Path.Combine(F.Serveur.Dossier, "export")
        Dim l_Serveur As claAppServeur = f_Serveur()
        l_Serveur.Enregistrer_SauvegardeDossier(l_Dossier)
        l_Serveur.Terminate()
        Using l_Fenetre As AdminReflexClient.frmAdminServeur = F.Fenetre_Locale(F.Base_Serveur)
            Assert.Equal(F.Base_Serveur, ServeurFixture.Ctl(Of CalreVo.Controls.VSTextBox)(l_Fenetre, "txt_SrvBase").BoxText)
            Dim l_Boites As List(Of String) = ServeurFixture.Boites(Sub() f_Bouton(l_Fenetre, "btn_Export_XML").PerformClick())
            Assert.Contains("Export XML terminé.", Assert.Single(l_Boites))
        End Using
        ' The export must create exactly one subfolder in the backup folder. Two of its files are
        ' checked as samples of the tables, one of them the document header table.
        Dim l_Export As String = Assert.Single(IO.Directory.GetDirectories(l_Dossier))
        Assert.True(IO.File.Exists(IO.Path.Combine(l_Export, "init_crmd_societe.xml")))
        Assert.True(IO.File.Exists(IO.Path.Combine(l_Export, "init_crmd_doc_header.xml")))
    End Sub

    ''' <summary>
    ''' Serveur local : une base serveur est détruite (confirmée) par son bouton, une fois coché ;
    ''' la fenêtre se ferme.
    ''' </summary>
    <Fact>
    Public Sub Destruction_D_Une_Base_Serveur_Locale()
        ' A server base is created from master, then its registry is written from a connection to
        ' the new base. This gives the local window a base of its own to destroy, so the fixture's
        ' server base is left alone.
        Assert.True(F.AppLayer.Connexion_User_ReflexClient("master"), F.AppLayer.ErrorMsg)
        Assert.True(F.AppLayer.CreateDataBase(eConnexion.cnxServeur), F.AppLayer.ErrorMsg)
        Dim l_Base As String = F.AppLayer.Nom_BaseCree
        Assert.True(F.AppLayer.Connexion_User_ReflexClient(l_Base), F.AppLayer.ErrorMsg)
        F.AppLayer.CreateDataBaseWriteRegistry()
        Using l_Fenetre As AdminReflexClient.frmAdminServeur = F.Fenetre_Locale(l_Base)
            ServeurFixture.Ctl(Of CheckBox)(l_Fenetre, "chk_DropBase").Checked = True
            Dim l_Boites As List(Of String) = ServeurFixture.Boites(Sub() f_Bouton(l_Fenetre, "btn_DropBase").PerformClick(), True)
            Assert.True(l_Boites.Any(Function(b) b.Contains("La base " & l_Base & " a été détruite avec succès.")), String.Join(vbLf, l_Boites))
            ' After the drop the window must flag the base as dropped and hide itself.
            Assert.True(l_Fenetre.Flag_Base_droppee)
            Assert.False(l_Fenetre.Visible)
        End Using
        ' Both the base and its "doc_" companion must no longer exist.
        Assert.False(F.AppLayer.ExisteDataBase(l_Base))
        Assert.False(F.AppLayer.ExisteDataBase("doc_" & l_Base))
    End Sub

    ''' <summary>Fermer ferme la fenêtre.</summary>
    <Fact>
    Public Sub Fermeture_De_La_Fenetre()
        Using l_Fenetre As AdminReflexClient.frmAdminServeur = F.Fenetre_Distante()
                        ' Closing must raise no box and leave the window hidden.
                        Assert.Empty(ServeurFixture.Boites(Sub() f_Bouton(l_Fenetre, "btn_Fermer").PerformClick()))
            Assert.False(l_Fenetre.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' NonPublic and Instance only; uses that need a shared member add Static themselves.
    ''' </summary>
    Private Const Prive As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>Le bouton p_Nom de la fenêtre, son onglet affiché (un bouton caché ne se clique pas).</summary>
    Private Shared Function f_Bouton(ByVal p_Fenetre As Form, ByVal p_Nom As String) As Button
        ' ServeurFixture.Ctl finds the named button anywhere in the window. The loop then walks up
        ' its parents and makes every enclosing TabPage the selected tab of its TabControl,
        ' innermost first, so a button on nested tabs becomes visible.
        Dim btn As Button = ServeurFixture.Ctl(Of Button)(p_Fenetre, p_Nom)
        Dim l_Parent As Control = btn
        Do While l_Parent IsNot Nothing
            If TypeOf l_Parent Is TabPage Then CType(l_Parent.Parent, TabControl).SelectedTab = CType(l_Parent, TabPage)
            l_Parent = l_Parent.Parent
        Loop
        Return btn
    End Function

    ''' <summary>
    ''' L'aperçu ouvert par le bouton, imprimé par son premier bouton, la boîte d'impression validée (l'imprimante PDF
    ''' par défaut) : rend le texte du PDF.
    ''' </summary>
    Private Shared Function f_Imprimer_Apercu(ByVal btn As Button) As String
        ' The PDF job count is taken before anything is printed and handed to f_Texte_PDF along
        ' with the print from the preview.
        Dim l_Travaux As Integer = f_Travaux_PDF()
        Dim l_Apercu As Form = Nothing
        Dim l_Boites As New List(Of String)
        Using l_Minuterie As New Timer With {.Interval = 300}
            AddHandler l_Minuterie.Tick, Sub()
                                             ' Each tick handles every modal form except the
                                             ' preview already handled. A form with an
                                             ' AcceptButton, such as the print dialog, is
                                             ' accepted. The preview gets a click on its first
                                             ' toolbar button, posted for later. Any other modal
                                             ' form is recorded and closed, and the list must be
                                             ' empty at the end.
                                             For Each l_Form As Form In Application.OpenForms.Cast(Of Form).Where(Function(fm) fm.Modal AndAlso fm IsNot l_Apercu).ToList
                                                 If l_Form.AcceptButton IsNot Nothing Then
                                                     l_Form.AcceptButton.PerformClick()
                                                 ElseIf TypeOf l_Form Is CalreVo.Kernel.frmPrintPreview Then
                                                     ' Après la minuterie, qui ne revient pas tant que la boîte d'impression attend
                                                     l_Apercu = l_Form
                                                     Dim l_Barre As ToolBar = CType(l_Form.Controls.Find("bar_Outils", True).Single, ToolBar)
                                                     l_Form.BeginInvoke(New MethodInvoker(Sub() l_Form.GetType.GetMethod("bar_Outils_ButtonClick", Prive).Invoke(l_Form, {l_Barre, New ToolBarButtonClickEventArgs(l_Barre.Buttons(0))})))
                                                 Else
                                                     l_Boites.Add(l_Form.Text)
                                                     l_Form.Close()
                                                 End If
                                             Next
                                         End Sub
            l_Minuterie.Start()
            btn.PerformClick()
        End Using
        ' Besides no unexpected box, a preview must have been seen, or nothing was printed.
        Assert.Empty(l_Boites)
        Assert.NotNull(l_Apercu)
        Return f_Texte_PDF(l_Travaux)
    End Function

    ''' <summary>
    ''' Une autre connexion au serveur que la base cliente désigne, comme la fenêtre l'ouvre (la base
    ''' cliente redevient celle de l'application).
    ''' </summary>
    Private Function f_Serveur() As claAppServeur
        ' The client base is made the application's base again first, because the server
        ' connection is set up from it.
        Assert.True(F.AppLayer.Connexion_Base_ERP(F.Ligne_Base(F.Base_Cliente), False, False), F.AppLayer.ErrorMsg)
        ' The caller owns the returned connection and must call Terminate, as every test here
        ' does, in a Finally where it matters.
        Dim l_Serveur As New claAppServeur(F.Bag)
        Assert.Empty(ServeurFixture.Boites(Sub() Assert.True(l_Serveur.Initialize_Depuis_ClientDistant(True))))
        Return l_Serveur
    End Function

    ''' <summary>Un gestionnaire d'événement de la fenêtre (touche, validation, clic d'onglet), comme le contrôle l'appelle.</summary>
    Private Shared Sub f_Evenement(ByVal p_Fenetre As Form, ByVal p_Methode As String, ByVal p_Source As Object, ByVal p_Args As EventArgs)
        ' The handler must be a non-public instance method taking a sender and event arguments. If
        ' the name is wrong, GetMethod returns Nothing and the call throws.
        GetType(AdminReflexClient.frmAdminServeur).GetMethod(p_Methode, Prive).Invoke(p_Fenetre, {p_Source, p_Args})
    End Sub

End Class
