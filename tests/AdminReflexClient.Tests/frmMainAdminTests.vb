''' <summary>
''' Un serveur neuf installé depuis frmMainAdmin sur le remplaçant de SQL Server : base serveur
''' initialisée par le modèle livré (DataInitServer\Defaut), utilisateur principal, postes
''' déclarés et initialisés, purge de l'historique et compactage.
''' </summary>
<Collection("Serveur")>
Public Class frmMainAdminTests

    Private ReadOnly F As ServeurFixture
    Private ReadOnly _Admin As frmAdminClientTests
    Private Const ctLogin As String = "principal"
    Private Const ctMotDePasse As String = "Secret1"

    Public Sub New(ByVal p_Fixture As ServeurFixture)
        F = p_Fixture
        ' pose l'instance du poste et le mot de passe du login reflexclient, comme pour l'administration cliente
        _Admin = New frmAdminClientTests(p_Fixture)
    End Sub

    Private Shared Function Ctl(Of T As Control)(ByVal p_Fenetre As Form, ByVal p_Nom As String) As T
        Return frmAdminClientTests.Ctl(Of T)(p_Fenetre, p_Nom)
    End Function

    ''' <summary>
    ''' Les options que la licence d'évaluation donne, cubes compris, le temps de p_Action ; les modèles livrés
    ''' (DataInitServer, que la construction copie à côté du programme) sont posés à côté de l'hôte
    ''' des tests, que le programme prend pour son dossier de démarrage, puis retirés.
    ''' </summary>
    Private Sub f_Avec_Options(ByVal p_Action As Action)
        Dim l_Options As Reflection.FieldInfo() = {"g_Option_AdminCreationServeur", "g_Option_GRC"}.Select(Function(o) GetType(AdminReflexClient.frmMainAdmin).Assembly.GetType("AdminReflexClient.Global").GetField(o)).ToArray
        Dim l_Modeles As String = IO.Path.Combine(Application.StartupPath, "DataInitServer")
        Dim l_Poses As Boolean = Not IO.Directory.Exists(l_Modeles)
        ' (recopiés sur ce qu'une exécution interrompue aurait laissé)
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DataInitServer"), l_Modeles, True)
        For Each l_Option In l_Options : l_Option.SetValue(Nothing, True) : Next
        Assert.Empty(ServeurFixture.Boites(Sub() claAppCubeProvider.Autoriser_Toutes_Options_Cube(F.Bag)))
        Try
            p_Action()
        Finally
            claAppCubeProvider.Liste_Cube_Licence.Clear()
            claAppCubeProvider.dt_CubeInfoLicence.Clear()
            For Each l_Option In l_Options : l_Option.SetValue(Nothing, False) : Next
            If l_Poses Then IO.Directory.Delete(l_Modeles, True)
        End Try
    End Sub

    ''' <summary>
    ''' Onglet serveur : base créée, ses informations enregistrées, initialisée par le modèle par
    ''' défaut, son utilisateur principal saisi. Rend son nom ; les boîtes vont dans p_Boites.
    ''' </summary>
    Private Function f_Installer_Serveur(ByVal l_Main As AdminReflexClient.frmMainAdmin, ByVal p_Boites As List(Of String)) As String
        Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseServeur")
        p_Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_CreerBase").PerformClick(), AddressOf frmAdminClientTests.f_Oui))
        Dim l_Nom As String = CStr(Ctl(Of ListBox)(l_Main, "lst_Serveur_BasesLocales").SelectedItem)
        Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_Serveur_BaseDescription").BoxText = "Siège"
        Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_Serveur_Organisation").BoxText = "Société Martin"
        p_Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_EnregistrerInfoBase").PerformClick(), AddressOf frmAdminClientTests.f_Oui))
        p_Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_InitialiserBase").PerformClick(), AddressOf frmAdminClientTests.f_Oui))
        p_Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_UserPrincipal").PerformClick(),
                                                         Function(fm)
                                                             If TypeOf fm IsNot AdminReflexClient.frmDialogUserPrincipal Then Return False
                                                             Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Login").BoxText = ctLogin
                                                             Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Nom").BoxText = "Martin"
                                                             Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Nouveau_Mot_de_Passe").BoxText = ctMotDePasse
                                                             Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Confirmation_Mot_de_Passe").BoxText = ctMotDePasse
                                                             Ctl(Of Button)(fm, "btn_OK").PerformClick()
                                                             Return True
                                                         End Function))
        Return l_Nom
    End Function

    ''' <summary>Répond à frmLoginUser par le login de l'utilisateur principal, Oui aux autres boîtes.</summary>
    Private Shared Function f_Principal_Ou_Oui(ByVal p_Form As Form) As Boolean
        If TypeOf p_Form IsNot AdminReflexClient.frmLoginUser Then Return frmAdminClientTests.f_Oui(p_Form)
        Ctl(Of CalreVo.Controls.VSTextBox)(p_Form, "txt_Login").BoxText = ctLogin
        Ctl(Of CalreVo.Controls.VSTextBox)(p_Form, "txt_Password").BoxText = ctMotDePasse
        Ctl(Of Button)(p_Form, "btn_Ok").PerformClick()
        Return True
    End Function

    ''' <summary>Onglet client : une base créée, déclarée sur le serveur p_Serveur par le nom de ce poste, puis initialisée.</summary>
    Private Function f_Declarer_Poste(ByVal l_Main As AdminReflexClient.frmMainAdmin, ByVal p_Serveur As String, ByVal p_Boites As List(Of String)) As String
        Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseClient")
        p_Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_CreerBase").PerformClick(), AddressOf frmAdminClientTests.f_Oui))
        Dim l_Nom As String = CStr(Ctl(Of ListBox)(l_Main, "lst_BasesLocales").SelectedItem)
        ' Le serveur est nommé par le nom de ce poste (127.0.0.1 est refusé comme nom local)
        Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_SrvHost").BoxText = Net.Dns.GetHostName() & "," & F.Port
        Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_SrvBase").BoxText = p_Serveur
        Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_Owner").BoxText = "martin"
        p_Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_DeclarerBase").PerformClick(), AddressOf f_Principal_Ou_Oui))
        p_Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_InitialiserBaseClient").PerformClick(), AddressOf f_Principal_Ou_Oui))
        Return l_Nom
    End Function

    ''' <summary>Exécute p_Sql (sa) sur la base p_Base du remplaçant ; rend la première valeur lue.</summary>
    Private Function f_Sql(ByVal p_Base As String, ByVal p_Sql As String) As Object
        Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & F.Port & ";Initial Catalog=" & p_Base & ";User ID=sa;Password=;Pooling=False"),
              l_Cmd As New SqlClient.SqlCommand(p_Sql, l_Cnx)
            l_Cnx.Open()
            Return l_Cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Place libre du fichier de la base, en Mo (« unallocated space » de sp_spaceused).</summary>
    Private Function f_Place_Libre(ByVal p_Base As String) As Double
        Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & F.Port & ";Initial Catalog=" & p_Base & ";User ID=sa;Password=;Pooling=False"),
              l_Cmd As New SqlClient.SqlCommand("EXEC sp_spaceused", l_Cnx)
            l_Cnx.Open()
            Using l_Lecteur As SqlClient.SqlDataReader = l_Cmd.ExecuteReader()
                l_Lecteur.Read()
                Return Double.Parse(CStr(l_Lecteur("unallocated space")).Replace(" MB", ""), Globalization.CultureInfo.InvariantCulture)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Une session (sur la ligne de base -1) et p_Nombre modifications de son historique, datées
    ''' de p_Date ; crmx_modif_histo est rempli par la synchronisation, que ce test ne fait pas.
    ''' </summary>
    Private Sub f_Historique(ByVal p_Serveur As String, ByVal p_Debut As Integer, ByVal p_Nombre As Integer, ByVal p_Date As String)
        f_Sql(p_Serveur, "IF NOT EXISTS (SELECT * FROM crmx_session WHERE id_session = 1) INSERT INTO crmx_session (id_session, id_base, type_session, date_debut) VALUES (1, -1, 'SYNC', '2020-01-01')")
        Dim l_Lot As New Text.StringBuilder
        For i As Integer = p_Debut To p_Debut + p_Nombre - 1
            l_Lot.Append("INSERT INTO crmx_modif_histo (id_modif_histo, id_session, num_modif_session, id_modif, id_table, id_cle_table, id_colonne, date_modif) VALUES (" & i & ", 1, " & i & ", " & i & ", 1, " & i & ", 1, '" & p_Date & "');")
        Next
        f_Sql(p_Serveur, l_Lot.ToString)
    End Sub

    Private Sub f_Detruire(ByVal ParamArray p_Bases As String())
        SqlClient.SqlConnection.ClearAllPools()
        Assert.True(F.AppLayer.Connexion_User_ReflexClient("master"), F.AppLayer.ErrorMsg)
        For Each l_Base As String In p_Bases.Where(Function(b) b IsNot Nothing AndAlso F.AppLayer.ExisteDataBase(b))
            F.AppLayer.DropDataBase(l_Base)
        Next
        SqlClient.SqlConnection.ClearAllPools()
    End Sub

    ''' <summary>Un serveur installé par un test : les boîtes vues, son nom, les postes déclarés dessus.</summary>
    Private Class claServeurInstalle
        Public Boites As New List(Of String)
        Public Serveur As String
        Public ReadOnly Postes As New List(Of String)
    End Class

    ''' <summary>
    ''' Les options de la licence, frmMainAdmin ouvert et un serveur installé depuis le modèle : p_Test y agit,
    ''' p_Apres (s'il est donné) une fois frmMainAdmin fermé. À la fin, les documents des postes sont ôtés,
    ''' les postes puis le serveur détruits.
    ''' </summary>
    Private Sub f_Sur_Un_Serveur(ByVal p_Test As Action(Of AdminReflexClient.frmMainAdmin, claServeurInstalle), Optional ByVal p_Apres As Action(Of claServeurInstalle) = Nothing)
        Dim s As New claServeurInstalle
        f_Avec_Options(Sub()
                           Try
                               Using l_Main As AdminReflexClient.frmMainAdmin = _Admin.f_Principale()
                                   s.Serveur = f_Installer_Serveur(l_Main, s.Boites)
                                   p_Test(l_Main, s)
                               End Using
                               If p_Apres IsNot Nothing Then p_Apres(s)
                           Finally
                               For Each l_Poste As String In s.Postes.Where(Function(p) IO.Directory.Exists(f_Documents(p)))
                                   IO.Directory.Delete(f_Documents(l_Poste), True)
                               Next
                               f_Detruire(s.Postes.Concat({s.Serveur}).ToArray)
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' Un serveur neuf passe par les trois étapes de l'assistant : le modèle livré lui donne ses
    ''' lignes « zéro », son premier environnement et la ligne de base -1 des postes pas encore
    ''' déclarés ; l'utilisateur principal s'y crée, et le serveur est installé.
    ''' </summary>
    <Fact>
    Public Sub Installation_D_Un_Serveur_Depuis_Le_Modele()
        f_Sur_Un_Serveur(Sub(l_Main, s) Assert.True(Ctl(Of Label)(l_Main, "lbl_Serveur_BaseInstalleeAvecSucces").Visible, String.Join(vbLf, s.Boites)),
                         Sub(s)
                             ' la question de la création, son succès et le dialogue de l'utilisateur principal : aucune erreur
                             Assert.Equal(3, s.Boites.Count)
                             Assert.True(F.AppLayer.Connexion_User_ReflexClient(s.Serveur), F.AppLayer.ErrorMsg)
                             Dim l_User As New claAppUser(F.Bag)
                             Assert.True(l_User.Lecture_User_ET_Password(ctLogin, ctMotDePasse), l_User.ErrorMsg)
                             Assert.True(claUserPrivilege.GetFromRole(F.Bag.UserProfile.Privilege.Roles, 1))
                             Assert.Equal("Martin", F.Bag.UserProfile.Nom)
                         End Sub)
    End Sub

    ''' <summary>
    ''' Deux postes se déclarent sur le serveur installé (le verrou de déclaration est pris au nom
    ''' de la ligne de base -1 du modèle) et s'initialisent depuis lui : chacun reçoit son
    ''' identifiant et les lignes du serveur, dont son utilisateur principal. Sur le second, une
    ''' société sans groupe et une action de la société s'enregistrent comme leurs fiches les
    ''' enregistrent, sur les seules lignes « zéro » venues du modèle.
    ''' </summary>
    <Fact>
    Public Sub Declaration_Et_Initialisation_De_Deux_Postes()
        f_Sur_Un_Serveur(Sub(l_Main, s)
                             For i As Integer = 1 To 2
                                 s.Postes.Add(f_Declarer_Poste(l_Main, s.Serveur, s.Boites))
                                 Assert.True(Ctl(Of Label)(l_Main, "lbl_BaseInstalleeAvecSucces").Visible, String.Join(vbLf, s.Boites))
                             Next
                         End Sub,
                         Sub(s)
                             Dim l_Ids As New List(Of Integer)
                             For Each l_Poste As String In s.Postes
                                 Assert.True(F.AppLayer.Connexion_User_ReflexClient(l_Poste), F.AppLayer.ErrorMsg)
                                 l_Ids.Add(F.AppLayer.Registry_Id_base)
                                 Assert.True(New claAppUser(F.Bag).Lecture_User_ET_Password(ctLogin, ctMotDePasse))
                                 ' le modèle de cube livré, proposé sans boîte
                                 Assert.True(IO.File.Exists(IO.Path.Combine(f_Documents(l_Poste), "Cubes", "CRMOpport", "Opportunites.cubeCRMOpport")))
                             Next
                             Assert.Equal({1, 2}, l_Ids)
                             Dim l_Societe As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
                             l_Societe.New_Detail_Societe(ds, dsMeta)
                             ds.crmd_societe(0).lib_societe = "Scierie Roux"
                             Assert.True(l_Societe.Add_Detail_Societe(ds, dsMeta), l_Societe.ErrorMsg)
                             Dim l_Action As New claAppAction(F.Bag, eSchemaContexteAction.utilisateur), dsA As New dsAction0
                             l_Action.New_Detail_Action(dsA)
                             With dsA.crmd_action(0)
                                 .id_user_creation = F.Bag.UserProfile.Id_User
                                 .id_user_action = F.Bag.UserProfile.Id_User
                                 .id_societe = ds.crmd_societe(0).id_societe
                                 .date_action = Today
                             End With
                             Assert.True(l_Action.Add_Detail_Action(dsA), l_Action.ErrorMsg)
                         End Sub)
    End Sub

    ''' <summary>Dossier des documents (tableaux de cubes, listes) de la base p_Base.</summary>
    Private Shared Function f_Documents(ByVal p_Base As String) As String
        Return IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "Mes Programmes", "ReflexClient", p_Base)
    End Function

    ''' <summary>
    ''' frmAdminServeur, ouvert du poste p_Poste dans l'onglet client de frmMainAdmin (super-utilisateur
    ''' saisi), onglet Maintenance : p_Action y clique ; la fenêtre est refermée ensuite. Rend les boîtes.
    ''' </summary>
    Private Function f_Maintenance_Serveur(ByVal l_Main As AdminReflexClient.frmMainAdmin, ByVal p_Poste As String, ByVal p_Action As Action(Of Form), ByVal p_Dialogue As Func(Of Form, Boolean)) As List(Of String)
        Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseClient")
        Ctl(Of ListBox)(l_Main, "lst_BasesLocales").SelectedItem = p_Poste
        Return frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_AdminServeur").PerformClick(),
                                              Function(fm)
                                                  If TypeOf fm Is AdminReflexClient.frmAdminServeur Then
                                                      Ctl(Of TabControl)(fm, "Ongr_AdminServeur").SelectedTab = Ctl(Of TabPage)(fm, "ong_Maintenance")
                                                      p_Action(fm)
                                                      Return False
                                                  End If
                                                  If TypeOf fm Is AdminReflexClient.frmLoginUser Then Return f_Principal_Ou_Oui(fm)
                                                  Return p_Dialogue(fm)
                                              End Function)
    End Function

    ''' <summary>
    ''' La purge de l'historique (frmDialogPurge, date choisie) ôte du serveur les modifications
    ''' antérieures à la date et garde les autres ; elle compacte ensuite la base.
    ''' </summary>
    <Fact>
    Public Sub Purge_De_L_Historique_Avant_Une_Date()
        f_Sur_Un_Serveur(Sub(l_Main, s)
                             f_Historique(s.Serveur, 1, 500, "2020-03-01")
                             f_Historique(s.Serveur, 501, 1, Today.ToString("yyyy-MM-dd"))
                             s.Postes.Add(f_Declarer_Poste(l_Main, s.Serveur, s.Boites))
                             s.Boites = f_Maintenance_Serveur(l_Main, s.Postes(0), Sub(fm)
                                                                                    Ctl(Of CheckBox)(fm, "chk_PurgeHisto").Checked = True
                                                                                    Ctl(Of Button)(fm, "btn_PurgeHisto").PerformClick()
                                                                                End Sub,
                                                              Function(fm)
                                                                  If TypeOf fm IsNot AdminReflexClient.frmDialogPurge Then Return False
                                                                  Ctl(Of CalreVo.Controls.VSDateTimeBox)(fm, "dat_Purge").BoxDate = New Date(2021, 1, 1)
                                                                  Ctl(Of Button)(fm, "btn_OK").PerformClick()
                                                                  Return True
                                                              End Function)
                         End Sub,
                         Sub(s)
                             Assert.Contains(s.Boites, Function(b) b.Contains("500 modifications ont été purgées."))
                             Assert.Equal(1, CInt(f_Sql(s.Serveur, "SELECT COUNT(*) FROM crmx_modif_histo")))
                             Assert.Equal(0.0, f_Place_Libre(s.Serveur))
                         End Sub)
    End Sub

    ''' <summary>
    ''' Compacter la base serveur (frmAdminServeur) puis une base cliente (Compacter Client de
    ''' frmMainAdmin) rend au fichier la place laissée par les lignes ôtées, index reconstruits.
    ''' </summary>
    <Fact>
    Public Sub Compactage_Des_Bases_Serveur_Et_Cliente()
        f_Sur_Un_Serveur(Sub(l_Main, s)
                             Dim l_Poste As String = f_Declarer_Poste(l_Main, s.Serveur, s.Boites)
                             s.Postes.Add(l_Poste)
                             For Each l_Base As String In {s.Serveur, l_Poste}
                                 f_Sql(l_Base, "CREATE TABLE essai_compactage (id int, texte nvarchar(4000))")
                                 f_Sql(l_Base, "CREATE INDEX IX_essai_compactage ON essai_compactage (id)")
                                 f_Sql(l_Base, String.Concat(Enumerable.Range(1, 300).Select(Function(i) "INSERT INTO essai_compactage VALUES (" & i & ", REPLICATE('x', 4000));")))
                                 f_Sql(l_Base, "DELETE FROM essai_compactage")
                                 Assert.True(f_Place_Libre(l_Base) > 0)
                             Next
                             s.Boites = f_Maintenance_Serveur(l_Main, l_Poste, Sub(fm) Ctl(Of Button)(fm, "btn_CompacterBase").PerformClick(), Function(fm) False)
                             Assert.Contains(s.Boites, Function(b) b.Contains("La compression et réorganisation de la base " & s.Serveur & " s'est terminée avec succès."))
                             Assert.Equal(0.0, f_Place_Libre(s.Serveur))

                             Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseClient")
                             Ctl(Of ListBox)(l_Main, "lst_BasesLocales").SelectedItem = l_Poste
                             s.Boites = frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_CompacterClient").PerformClick(), Function(fm) False)
                             Assert.Contains(s.Boites, Function(b) b.Contains("La compression et réorganisation de la base " & l_Poste & " s'est terminée avec succès."))
                             Assert.Equal(0.0, f_Place_Libre(l_Poste))
                         End Sub)
    End Sub

    ''' <summary>
    ''' Le serveur est reconstruit depuis un poste initialisé (InitBaseServeur, ses trois questions) :
    ''' toutes ses tables, pays (clé en code) et utilisateurs compris, reviennent sans verrou, et un
    ''' second poste s'y déclare et s'initialise par l'utilisateur principal.
    ''' </summary>
    <Fact>
    Public Sub Reconstruction_Du_Serveur_Depuis_Un_Poste()
        f_Sur_Un_Serveur(Sub(l_Main, s)
                             s.Postes.Add(f_Declarer_Poste(l_Main, s.Serveur, s.Boites))
                             Dim l_Pays As Object = f_Sql(s.Serveur, "SELECT COUNT(*) FROM crmp_pays")
                             s.Boites = f_Maintenance_Serveur(l_Main, s.Postes(0), Sub(fm)
                                                                                    Ctl(Of CheckBox)(fm, "chk_InitBaseServeur").Checked = True
                                                                                    Ctl(Of Button)(fm, "btn_InitBaseServeur").PerformClick()
                                                                                End Sub, AddressOf frmAdminClientTests.f_Oui)
                             Assert.Contains(s.Boites, Function(b) b.Contains("La reconstruction du serveur s'est terminée avec succès."))
                             Assert.Equal(l_Pays, f_Sql(s.Serveur, "SELECT COUNT(*) FROM crmp_pays"))
                             Assert.Equal(0, CInt(f_Sql(s.Serveur, "SELECT COUNT(*) FROM crmx_lock")))
                             s.Postes.Add(f_Declarer_Poste(l_Main, s.Serveur, s.Boites))
                             Assert.True(Ctl(Of Label)(l_Main, "lbl_BaseInstalleeAvecSucces").Visible, String.Join(vbLf, s.Boites))
                         End Sub,
                         Sub(s)
                             Assert.True(F.AppLayer.Connexion_User_ReflexClient(s.Postes(1)), F.AppLayer.ErrorMsg)
                             Assert.True(New claAppUser(F.Bag).Lecture_User_ET_Password(ctLogin, ctMotDePasse))
                         End Sub)
    End Sub

    ''' <summary>
    ''' Onglet serveur : la base serveur du poste est détruite depuis sa fenêtre (MACHINE\INSTANCE),
    ''' ses sessions visitées ; la fenêtre se ferme sans erreur.
    ''' </summary>
    <Fact>
    Public Sub Destruction_Du_Serveur_Local()
        Dim l_Fenetre As Form = Nothing
        f_Sur_Un_Serveur(Sub(l_Main, s)
                             s.Boites = frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_AdminServeur").PerformClick(),
                                                                       Function(fm)
                                                                           If TypeOf fm IsNot AdminReflexClient.frmAdminServeur Then Return f_Principal_Ou_Oui(fm)
                                                                           l_Fenetre = fm
                                                                           Dim ong As TabControl = Ctl(Of TabControl)(fm, "Ongr_AdminServeur")
                                                                           ong.SelectedTab = Ctl(Of TabPage)(fm, "ong_Sessions")
                                                                           GetType(AdminReflexClient.frmAdminServeur).GetMethod("Ongr_AdminServeur_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fm, {ong, EventArgs.Empty})
                                                                           Ctl(Of Control)(fm, "dat_FiltreSessionDebut").Focus()
                                                                           ong.SelectedTab = Ctl(Of TabPage)(fm, "ong_Maintenance")
                                                                           Ctl(Of CheckBox)(fm, "chk_DropBase").Checked = True
                                                                           Ctl(Of Button)(fm, "btn_DropBase").PerformClick()
                                                                           Return True
                                                                       End Function)
                         End Sub,
                         Sub(s)
                             Assert.Contains(s.Boites, Function(b) b.EndsWith("La base " & s.Serveur & " a été détruite avec succès."))
                             Assert.False(l_Fenetre.Visible)
                             Assert.False(F.AppLayer.ExisteDataBase(s.Serveur))
                         End Sub)
    End Sub

    ''' <summary>Confirme frmDialogDestruction, Oui aux autres boîtes.</summary>
    Private Shared Function f_Destruction_Ou_Oui(ByVal p_Form As Form) As Boolean
        If TypeOf p_Form IsNot AdminReflexClient.frmDialogDestruction Then Return frmAdminClientTests.f_Oui(p_Form)
        Ctl(Of Button)(p_Form, "btn_DropBase").PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' Onglet client : une base créée puis détruite (frmDialogDestruction) ne rend pas son nom ; les deux
    ''' bases créées ensuite ont chacune un nom neuf et s'ouvrent, sans boîte d'erreur.
    ''' </summary>
    <Fact>
    Public Sub Creation_De_Deux_Bases_Apres_Une_Destruction()
        f_Sur_Un_Serveur(Sub(l_Main, s)
                             Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseClient")
                             For i As Integer = 0 To 2
                                 s.Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_CreerBase").PerformClick(), AddressOf frmAdminClientTests.f_Oui))
                                 s.Postes.Add(CStr(Ctl(Of ListBox)(l_Main, "lst_BasesLocales").SelectedItem))
                                 If i = 0 Then s.Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_AnnulerCreationBase").PerformClick(), AddressOf f_Destruction_Ou_Oui))
                             Next
                         End Sub,
                         Sub(s)
                             Assert.True(s.Boites.Any(Function(b) b.Contains("La base " & s.Postes(0) & " a été détruite avec succès.")), String.Join(vbLf, s.Boites))
                             Assert.Equal(3, s.Postes.Distinct.Count)
                             Assert.DoesNotContain(s.Boites, Function(b) b.Contains("Erreur"))
                             For Each l_Poste As String In s.Postes.Skip(1)
                                 Assert.True(F.AppLayer.Connexion_User_ReflexClient(l_Poste), F.AppLayer.ErrorMsg)
                             Next
                         End Sub)
    End Sub

    ''' <summary>
    ''' Onglet Bases de frmAdminServeur (serveur local) : une base ERP Prosper déclarée par frmDialogBaseERP
    ''' (connexion testée, validée) ; un clic sur sa ligne montre Administrer, qui ouvre frmAdminClient sur
    ''' elle. Fermé, la fenêtre relit toujours sa base serveur. La base ERP, la dernière déclarée, est ensuite
    ''' détruite depuis l'onglet client avec ses lignes de registre, et la liste relue des bases ne la montre plus.
    ''' </summary>
    <Fact>
    Public Sub Administration_D_Une_Base_ERP_Declaree_Depuis_Sa_Ligne()
        Dim l_Erp As String = Nothing
        Dim l_Visible As Boolean
        Dim l_Titres As New List(Of String)
        Dim l_Lignes As Integer
        Dim l_Restantes As List(Of String) = Nothing
        f_Sur_Un_Serveur(Sub(l_Main, s)
                             ' un poste standard déclaré (la première ligne, choisie), puis la base de l'ERP : une base neuve du poste
                             s.Postes.Add(f_Declarer_Poste(l_Main, s.Serveur, s.Boites))
                             s.Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_CreerBase").PerformClick(), AddressOf frmAdminClientTests.f_Oui))
                             l_Erp = CStr(Ctl(Of ListBox)(l_Main, "lst_BasesLocales").SelectedItem)
                             s.Postes.Add(l_Erp)
                             Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseServeur")
                             s.Boites = frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_AdminServeur").PerformClick(),
                                 Function(fm)
                                     If TypeOf fm Is AdminReflexClient.frmDialogBaseERP Then
                                         Ctl(Of CalreVo.Controls.VSComboBox)(fm, "cbo_ERP").SelectedIndex = 1
                                         Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Nom_machine").BoxText = "POSTE-ERP"
                                         Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Nom_proprietaire").BoxText = "martin"
                                         Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Datasourcename").BoxText = Net.Dns.GetHostName() & "," & F.Port
                                         Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Databasename").BoxText = l_Erp
                                         Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Login").BoxText = "sa"
                                         Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Password").BoxText = "erp"
                                         Ctl(Of Button)(fm, "btn_TesterConnexion").PerformClick()
                                         Ctl(Of Button)(fm, "btn_OK").PerformClick()
                                         Return True
                                     End If
                                     If TypeOf fm Is AdminReflexClient.frmAdminClient Then
                                         l_Titres.Add(fm.Text)
                                         Return False
                                     End If
                                     If TypeOf fm IsNot AdminReflexClient.frmAdminServeur Then Return f_Principal_Ou_Oui(fm)
                                     Ctl(Of TabControl)(fm, "Ongr_AdminServeur").SelectedTab = Ctl(Of TabPage)(fm, "ong_Bases")
                                     CType(fm.GetType.GetProperty("pop_ts_NouveauBase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(fm), ToolStripMenuItem).PerformClick()
                                     ' un clic sur la ligne de la base ERP
                                     Dim gri As CalreVo.Controls.VSDataGrid = Ctl(Of CalreVo.Controls.VSDataGrid)(fm, "gri_ListeBases")
                                     Dim l_Ligne As Integer = CType(gri.DataSource, DataView).Cast(Of DataRowView).ToList.FindIndex(Function(r) CStr(r("type_client")) = "prosper")
                                     Dim l_Cellule As Drawing.Rectangle = gri.GetCellBounds(Math.Max(l_Ligne, 0), 1)
                                     Dim l_Clic As New MouseEventArgs(MouseButtons.Left, 1, l_Cellule.X + 2, l_Cellule.Y + 2, 0)
                                     For Each l_Evenement As String In {"OnMouseDown", "OnMouseUp"}
                                         GetType(CalreVo.Controls.VSDataGrid).GetMethod(l_Evenement, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(gri, {l_Clic})
                                     Next
                                     Application.DoEvents()
                                     l_Visible = l_Ligne >= 0 AndAlso Ctl(Of Button)(fm, "btn_Administrer").Visible
                                     If l_Visible Then Ctl(Of Button)(fm, "btn_Administrer").PerformClick()
                                     ' les listes relues depuis la base serveur : la base ERP y est
                                     fm.GetType.GetMethod("Base_Charger_liste", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fm, Nothing)
                                     l_Lignes = CType(gri.DataSource, DataView).Count
                                     fm.Close()
                                     Return True
                                 End Function)
                             Dim l_Id As Integer = CInt(f_Sql(s.Serveur, "SELECT id_base FROM crmx_base WHERE type_client = 'prosper'"))
                             Assert.NotEqual(0, CInt(f_Sql(s.Serveur, "SELECT COUNT(*) FROM crmx_base_registre WHERE id_base = " & l_Id)))
                             Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseClient")
                             Dim lst As ListBox = Ctl(Of ListBox)(l_Main, "lst_BasesLocales")
                             lst.SelectedItem = l_Erp
                             s.Boites.AddRange(frmAdminClientTests.f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_AnnulerCreationBase").PerformClick(), AddressOf f_Destruction_Ou_Oui))
                             l_Restantes = lst.Items.Cast(Of String).ToList
                             Assert.Equal(CStr(lst.SelectedItem), Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_NomBase").BoxText)
                             Assert.Null(f_Sql(s.Serveur, "SELECT id_base FROM crmx_base WHERE id_base = " & l_Id))
                         End Sub,
                         Sub(s)
                             Assert.True(l_Visible, String.Join(vbLf, s.Boites))
                             Assert.Equal({"Administration de la base cliente " & l_Erp}, l_Titres)
                             Assert.Equal(2, l_Lignes)
                             Assert.Contains(s.Boites, Function(b) b.Contains("La base " & l_Erp & " a été détruite avec succès."))
                             Assert.DoesNotContain(l_Erp, l_Restantes)
                             Assert.Contains(s.Postes(0), l_Restantes)
                         End Sub)
    End Sub

End Class
