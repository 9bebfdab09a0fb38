''' <summary>
''' L'administration d'une base cliente (frmAdminClient) et les dialogues que frmMainAdmin ouvre,
''' sur le remplaçant de SQL Server.
''' </summary>
<Collection("Serveur")>
Public Class frmAdminClientTests

    Private ReadOnly F As ServeurFixture

    Public Sub New(ByVal p_Fixture As ServeurFixture)
        F = p_Fixture
    End Sub

    ''' <summary>frmAdminClient ouvert sur la base cliente, comme AdministrationClient l'ouvre.</summary>
    Private Function f_Ouvrir(Optional ByVal p_Base As String = Nothing) As AdminReflexClient.frmAdminClient
        Dim l_Fenetre As New AdminReflexClient.frmAdminClient
        Assert.True(F.AppLayer.Connexion_User_ReflexClient(If(p_Base, F.Base_Cliente)), F.AppLayer.ErrorMsg)
        Assert.Empty(ServeurFixture.Boites(Sub()
                                               Assert.True(l_Fenetre.Formulaire_Configurer(F.Bag))
                                               l_Fenetre.Show()
                                           End Sub))
        Return l_Fenetre
    End Function

    Private Const Prive As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>
    ''' frmMainAdmin comme le programme la montre, mais derrière la licence : son Load (qui lance les
    ''' contrôles de licence) est détaché, et Formulaire_Configurer est appelé comme il le fait.
    ''' </summary>
    Friend Function f_Principale() As AdminReflexClient.frmMainAdmin
        Dim l_Type As Type = GetType(AdminReflexClient.frmMainAdmin)
        Dim l_Main As New AdminReflexClient.frmMainAdmin
        GetType(Form).GetEvent("Load").RemoveEventHandler(l_Main, [Delegate].CreateDelegate(GetType(EventHandler), l_Main, l_Type.GetMethod("frmMainAdmin_Load", Prive)))
        l_Type.GetField("_DefInstance", Prive).SetValue(Nothing, l_Main)
        l_Type.GetField("_oBag", Prive).SetValue(l_Main, F.Bag)
        l_Type.Assembly.GetType("AdminReflexClient.Global").GetField("g_WinLayer").SetValue(Nothing, New AdminReflexClient.claWin2Layer)
        l_Main.Show()
        Assert.Empty(ServeurFixture.Boites(Sub() l_Type.GetMethod("Formulaire_Configurer", Prive).Invoke(l_Main, Nothing)))
        Return l_Main
    End Function

    ''' <summary>
    ''' Fait p_Action ; chaque fenêtre modale qu'elle ouvre reçoit p_Reponse (postée par BeginInvoke,
    ''' hors de la minuterie) ou, si p_Reponse rend False, est fermée. Rend le texte des boîtes.
    ''' </summary>
    Friend Shared Function f_Repondre(ByVal p_Action As Action, ByVal p_Reponse As Func(Of Form, Boolean)) As List(Of String)
        Dim l_Vues As New Dictionary(Of Form, Integer)
        Dim l_Textes As New List(Of String)
        Using l_Minuterie As New Timer With {.Interval = 200}
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Form In Application.OpenForms.Cast(Of Form).Where(Function(fm) fm.Modal).ToList
                                                 If l_Vues.ContainsKey(l_Form) Then
                                                     ' Une fenêtre restée ouverte (réponse refusée) est détruite au bout de 2 s
                                                     l_Vues(l_Form) += 1
                                                     If l_Vues(l_Form) = 10 Then l_Form.Dispose()
                                                     Continue For
                                                 End If
                                                 l_Vues(l_Form) = 0
                                                 Dim l_Texte As Reflection.FieldInfo = l_Form.GetType.GetField("msgbox_text", Prive)
                                                 l_Textes.Add(l_Form.Text & " : " & If(l_Texte Is Nothing, l_Form.GetType.Name, CStr(l_Texte.GetValue(l_Form))))
                                                 Dim l_Modale As Form = l_Form
                                                 ' Le temps de la réponse (une reconstruction du serveur) ne compte pas
                                                 l_Form.BeginInvoke(Sub()
                                                                        l_Vues(l_Modale) = Integer.MinValue
                                                                        If Not p_Reponse(l_Modale) Then l_Modale.Close()
                                                                        l_Vues(l_Modale) = 0
                                                                    End Sub)
                                             Next
                                         End Sub
            l_Minuterie.Start()
            p_Action()
        End Using
        Return l_Textes
    End Function

    Friend Shared Function Ctl(Of T As Control)(ByVal p_Fenetre As Form, ByVal p_Nom As String) As T
        Return CType(p_Fenetre.Controls.Find(p_Nom, True).Single(), T)
    End Function

    ''' <summary>Le propriétaire et la description saisis sont écrits au registre de la base ; le serveur reste.</summary>
    <Fact>
    Public Sub Sauvegarde_Du_Proprietaire_Et_De_La_Description()
        Using l_Fenetre As AdminReflexClient.frmAdminClient = f_Ouvrir()
            Ctl(Of CalreVo.Controls.VSTextBox)(l_Fenetre, "txt_Owner").BoxText = "martin"
            Ctl(Of CalreVo.Controls.VSTextBox)(l_Fenetre, "txt_BaseDescription").BoxText = "poste de Martin"
            Try
                Dim l_Boites As List(Of String) = ServeurFixture.Boites(Sub() Ctl(Of Button)(l_Fenetre, "btn_Sauvegarder").PerformClick())
                Assert.Contains("La mise à jour de la base a été réalisée avec succès.", Assert.Single(l_Boites))
                Assert.True(F.AppLayer.Connexion_User_ReflexClient(F.Base_Cliente), F.AppLayer.ErrorMsg)
                Assert.Equal("martin", F.AppLayer.Registry_Cli_Owner)
                Assert.Equal("poste de Martin", F.AppLayer.Registry_Cli_Base_Description)
                Assert.Equal("127.0.0.1," & F.Port, F.AppLayer.Registry_Srv_Host)
            Finally
                F.AppLayer.SauvegarderInfoBase("127.0.0.1," & F.Port, F.Base_Serveur, "admin", False, "essais", False)
            End Try
        End Using
    End Sub

    ''' <summary>L'onglet Tables liste les tables de la base ; chaque famille décochée en sort.</summary>
    <Fact>
    Public Sub Filtres_Des_Tables()
        Using l_Fenetre As AdminReflexClient.frmAdminClient = f_Ouvrir()
            Dim dv As DataView = CType(Ctl(Of DataGrid)(l_Fenetre, "gri_ListeTables").DataSource, DataView)
            Assert.Contains(dv.Cast(Of DataRowView), Function(r) CStr(r("name")).StartsWith("crmd"))
            Assert.Empty(ServeurFixture.Boites(Sub() Ctl(Of CheckBox)(l_Fenetre, "chk_FiltreTableData").Checked = False))
            Assert.True(dv.Count > 0)
            Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) CStr(r("name")).StartsWith("crmd"))
            ' Tables système (hors crm) masquées par défaut
            Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) Not CStr(r("name")).StartsWith("crm"))
        End Using
    End Sub

    ''' <summary>L'aperçu des statistiques (à l'icône de frmMainAdmin) s'ouvre et se ferme sans erreur.</summary>
    <Fact>
    Public Sub Apercu_Des_Statistiques()
        Using l_Main As AdminReflexClient.frmMainAdmin = f_Principale(), l_Fenetre As AdminReflexClient.frmAdminClient = f_Ouvrir()
            Ctl(Of TabControl)(l_Fenetre, "Ongr_AdminClient").SelectedTab = Ctl(Of TabPage)(l_Fenetre, "ong_Stats")
            Dim l_Boites As List(Of String) = ServeurFixture.Boites(Sub() Ctl(Of Button)(l_Fenetre, "btn_StatsImprimer").PerformClick())
            Assert.StartsWith("Aperçu avant impression", Assert.Single(l_Boites))
        End Using
    End Sub

    ''' <summary>
    ''' Une base cliente neuve, détruite depuis son administration, que frmMainAdmin ouvre sur le mot
    ''' de passe de son super-utilisateur : le bouton attend sa case, la fenêtre se ferme sans erreur
    ''' et la liste des bases ne la montre plus.
    ''' </summary>
    <Fact>
    Public Sub Destruction_Par_L_Administration_Cliente()
        Dim l_Nom As String = f_Creer_Base()
        ' Son super-utilisateur, que frmMainAdmin demande
        claListeTest.Ajouter_Ligne("crmp_env", 1)
        For Each l_Table As String In {"crmp_equipecom", "crmp_commercial", "crmp_suivi_affaire", "crmp_profil"}
            claListeTest.Ajouter_Ligne(l_Table, 0)
        Next
        claListeTest.Ajouter_Ligne("crmp_user", 1, Sub(l_Row, l_Col)
                                                       If l_Col.ColumnName = "login" Then l_Row(l_Col) = "admin"
                                                       If l_Col.ColumnName = "password" Then l_Row(l_Col) = "Secret1"
                                                       If l_Col.ColumnName = "actif" Then l_Row(l_Col) = True
                                                       If l_Col.ColumnName = "roles" Then l_Row(l_Col) = 1L ' super-utilisateur
                                                   End Sub)
        Using l_Main As AdminReflexClient.frmMainAdmin = f_Principale()
            Dim lst As ListBox = Ctl(Of ListBox)(l_Main, "lst_BasesLocales")
            lst.SelectedItem = l_Nom
            Dim l_Bouton_Actif As Boolean = True
            Dim l_Boites As List(Of String) = f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_AdminClient").PerformClick(),
                                                         Function(fm)
                                                             If TypeOf fm Is AdminReflexClient.frmLoginUser Then
                                                                 Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Login").BoxText = "admin"
                                                                 Ctl(Of CalreVo.Controls.VSTextBox)(fm, "txt_Password").BoxText = "Secret1"
                                                                 Ctl(Of Button)(fm, "btn_Ok").PerformClick()
                                                             ElseIf TypeOf fm Is AdminReflexClient.frmAdminClient Then
                                                                 Ctl(Of TabControl)(fm, "Ongr_AdminClient").SelectedTab = Ctl(Of TabPage)(fm, "ong_Maintenance")
                                                                 l_Bouton_Actif = Ctl(Of Button)(fm, "btn_DropBase").Enabled
                                                                 Ctl(Of CheckBox)(fm, "chk_DropBase").Checked = True
                                                                 Ctl(Of Button)(fm, "btn_DropBase").PerformClick()
                                                             Else
                                                                 Return f_Oui(fm)
                                                             End If
                                                             Return True
                                                         End Function)
            Assert.False(l_Bouton_Actif)
            ' Le mot de passe, la fenêtre, la confirmation et le succès : aucune erreur
            Assert.True(l_Boites.Count = 4, String.Join(vbLf, l_Boites))
            Assert.Contains("La base " & l_Nom & " a été détruite avec succès.", l_Boites(3))
            Assert.False(F.AppLayer.ExisteDataBase(l_Nom))
            Assert.DoesNotContain(l_Nom, lst.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' Créer une base (confirmée) la sélectionne à l'étape de sa déclaration ; annuler sa création
    ''' passe par frmDialogDestruction et la détruit.
    ''' </summary>
    <Fact>
    Public Sub Creation_Puis_Destruction_Depuis_La_Fenetre_Principale()
        Using l_Main As AdminReflexClient.frmMainAdmin = f_Principale()
            Dim lst As ListBox = Ctl(Of ListBox)(l_Main, "lst_BasesLocales")
            Dim l_Avant As New List(Of String)(lst.Items.Cast(Of String))
            Dim l_Boites As List(Of String) = f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_CreerBase").PerformClick(), AddressOf f_Oui)
            Dim l_Nom As String = CStr(lst.SelectedItem)
            Assert.False(l_Avant.Contains(l_Nom), String.Join(vbLf, l_Boites))
            Assert.Contains(l_Boites, Function(b) b.Contains("La création de la base " & l_Nom & " a été réalisée avec succès."))
            Assert.True(Ctl(Of Button)(l_Main, "btn_DeclarerBase").Visible)

            l_Boites = f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_AnnulerCreationBase").PerformClick(),
                                  Function(fm)
                                      If TypeOf fm IsNot AdminReflexClient.frmDialogDestruction Then Return False
                                      Ctl(Of Button)(fm, "btn_DropBase").PerformClick()
                                      Return True
                                  End Function)
            Assert.True(l_Boites.Any(Function(b) b.Contains("La base " & l_Nom & " a été détruite avec succès.")), String.Join(vbLf, l_Boites))
            Assert.False(F.AppLayer.ExisteDataBase(l_Nom))
            Assert.DoesNotContain(l_Nom, lst.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' Onglet serveur (option de licence) : une base serveur créée (confirmée) passe, ses
    ''' informations enregistrées, à l'étape de son initialisation ; le registre les garde.
    ''' </summary>
    <Fact>
    Public Sub Creation_D_Une_Base_Serveur_Et_De_Ses_Informations()
        ' Les options que la licence d'évaluation donne
        Dim l_Options As Reflection.FieldInfo() = {"g_Option_AdminCreationServeur", "g_Option_GRC"}.Select(Function(o) GetType(AdminReflexClient.frmMainAdmin).Assembly.GetType("AdminReflexClient.Global").GetField(o)).ToArray
        Dim l_Nom As String = Nothing
        For Each l_Option In l_Options : l_Option.SetValue(Nothing, True) : Next
        Try
            Using l_Main As AdminReflexClient.frmMainAdmin = f_Principale()
                Ctl(Of TabControl)(l_Main, "ongr_Admin").SelectedTab = Ctl(Of TabPage)(l_Main, "ong_AdminBaseServeur")
                Dim l_Boites As List(Of String) = f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_CreerBase").PerformClick(), AddressOf f_Oui)
                l_Nom = CStr(Ctl(Of ListBox)(l_Main, "lst_Serveur_BasesLocales").SelectedItem)
                Assert.True(l_Boites.Any(Function(b) b.Contains("La création de la base " & l_Nom & " a été réalisée avec succès.")), String.Join(vbLf, l_Boites))
                Assert.True(Ctl(Of Button)(l_Main, "btn_Serveur_EnregistrerInfoBase").Visible)

                Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_Serveur_BaseDescription").BoxText = "Siège"
                Ctl(Of CalreVo.Controls.VSTextBox)(l_Main, "txt_Serveur_Organisation").BoxText = "Société Martin"
                ' Les modèles (DataInitServer) ne sont pas à côté de l'hôte des tests : l'étape 2 le dit
                f_Repondre(Sub() Ctl(Of Button)(l_Main, "btn_Serveur_EnregistrerInfoBase").PerformClick(), AddressOf f_Oui)
                Assert.True(Ctl(Of Button)(l_Main, "btn_Serveur_InitialiserBase").Visible)
                Assert.True(F.AppLayer.Connexion_User_ReflexClient(l_Nom), F.AppLayer.ErrorMsg)
                Assert.Equal("Siège", F.AppLayer.Registry_Srv_Base_Description)
                Assert.Equal("Société Martin", F.AppLayer.Registry_Srv_Organisation)
                Assert.True(F.AppLayer.Registry_Srv_Option_GRC)
            End Using
        Finally
            For Each l_Option In l_Options : l_Option.SetValue(Nothing, False) : Next
            If l_Nom IsNot Nothing AndAlso F.AppLayer.Connexion_User_ReflexClient("master") Then F.AppLayer.DropDataBase(l_Nom)
            SqlClient.SqlConnection.ClearAllPools()
        End Try
    End Sub

    ''' <summary>
    ''' frmPickerSauvegarde, ouvert comme RestaurerDataBase_Serveur l'ouvre, liste les sauvegardes
    ''' que claAppServeur écrit pour la base (et pas celles d'une autre) et rend celle choisie.
    ''' </summary>
    <Fact>
    Public Sub Choix_D_Une_Sauvegarde()
        Dim l_Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "sauvegardes_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(l_Dossier)
        Try
            For Each l_Fichier As String In {"srv_b1_Monday.backup", "srv_b2_Monday.backup", "srv_b1.txt"}
                IO.File.WriteAllText(IO.Path.Combine(l_Dossier, l_Fichier), "")
            Next
            Using l_Picker As New AdminReflexClient.frmPickerSauvegarde
                l_Picker.Formulaire_Configurer(l_Dossier, "srv_b1")
                Dim dv As DataView = CType(Ctl(Of DataGrid)(l_Picker, "gri_Liste").DataSource, DataView)
                Assert.Equal({"srv_b1_Monday.backup"}, dv.Cast(Of DataRowView).Select(Function(r) CStr(r(0))))
                f_Repondre(Sub() Assert.Equal(DialogResult.OK, l_Picker.ShowDialog()),
                           Function(fm)
                               Ctl(Of Button)(fm, "btn_OK").PerformClick()
                               Return True
                           End Function)
                Assert.Equal("srv_b1_Monday.backup", l_Picker.Fichier_Choisi)
            End Using
        Finally
            IO.Directory.Delete(l_Dossier, True)
        End Try
    End Sub

    ''' <summary>
    ''' La confirmation de destruction, configurée puis montrée comme frmMainAdmin le fait : Entrée
    ''' presse le bouton qui a le focus : Annuler, et la destruction n'est pas confirmée.
    ''' </summary>
    <Fact>
    Public Sub Entree_Sur_La_Confirmation_De_Destruction_Annule()
        Using l_Dialogue As New AdminReflexClient.frmDialogDestruction
            l_Dialogue.Formulaire_Configurer("base_essai")
            f_Repondre(Sub() Assert.Equal(DialogResult.Cancel, l_Dialogue.ShowDialog()),
                       Function(fm)
                           CType(fm.ActiveControl, IButtonControl).PerformClick()
                           Return True
                       End Function)
        End Using
    End Sub

    ''' <summary>Répond Oui à une boîte Oui/Non.</summary>
    Friend Shared Function f_Oui(ByVal p_Boite As Form) As Boolean
        Dim l_Oui As Button = p_Boite.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
        If l_Oui Is Nothing Then Return False
        l_Oui.PerformClick()
        Return True
    End Function

    ''' <summary>Une base cliente neuve, comme la fixture les crée.</summary>
    Private Function f_Creer_Base() As String
        Assert.True(F.AppLayer.Connexion_User_ReflexClient("master"), F.AppLayer.ErrorMsg)
        Assert.True(F.AppLayer.CreateDataBase(eConnexion.cnxCliente), F.AppLayer.ErrorMsg)
        Dim l_Nom As String = F.AppLayer.Nom_BaseCree
        Assert.True(F.AppLayer.Connexion_User_ReflexClient(l_Nom), F.AppLayer.ErrorMsg)
        F.AppLayer.CreateDataBaseWriteRegistry()
        Return l_Nom
    End Function

End Class
