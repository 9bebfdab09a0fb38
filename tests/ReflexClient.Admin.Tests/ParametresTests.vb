Imports System.Windows.Forms

''' <summary>
''' Les listes de paramètres (frmAdminParam), les champs paramétrables (frmAdminMeta) et le changement
''' du mot de passe (frmDialogPassword), que frmMain ouvre sur une session du serveur, menés comme un
''' utilisateur.
''' </summary>
<Collection("Synchro")>
Public Class ParametresTests

    Private ReadOnly F As SynchroFixture

    Public Sub New(ByVal p_Fixture As SynchroFixture)
        F = p_Fixture
        Dim l_Global As Type = GetType(ReflexClient.frmAdminParam).Assembly.GetType("ReflexClient.Global")
        l_Global.GetField("g_AppLayer").SetValue(Nothing, F.AppLayer)
        l_Global.GetField("g_WinUser").SetValue(Nothing, New ReflexClient.claWinUser(F.Bag))
    End Sub

    Private Shared Function Champ(ByVal p_Objet As Object, ByVal p_Nom As String) As Object
        Return p_Objet.GetType.GetField(p_Nom, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(p_Objet)
    End Function

    ''' <summary>
    ''' Le travail p_Action, les boîtes modales fermées (leur texte dans p_Messages), sauf celles de
    ''' type T : p_Saisie les remplit puis les valide par OK, une fois, après la minuterie.
    ''' </summary>
    Private Shared Sub Sans_Message(Of T As Form)(ByVal p_Action As Action, ByVal p_Saisie As Action(Of Form), ByVal p_Messages As List(Of String))
        Dim l_Tours As Integer = 0
        Using l_Minuterie As New Timer With {.Interval = 300}
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                                 If l_Form.Modal AndAlso p_Saisie IsNot Nothing AndAlso TypeOf l_Form Is T Then
                                                     l_Tours += 1
                                                     If l_Tours = 1 Then f_Valider(l_Form, p_Saisie)
                                                     If l_Tours = 30 Then
                                                         p_Messages.Add(l_Form.GetType.Name & " reste ouverte")
                                                         l_Form.Close()
                                                     End If
                                                 ElseIf l_Form.Modal Then
                                                     p_Messages.Add(l_Form.GetType.Name & ": " & If(TryCast(l_Form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(l_Form), String), ""))
                                                     l_Form.Close()
                                                 End If
                                             Next
                                         End Sub
            l_Minuterie.Start()
            p_Action()
        End Using
    End Sub

    ''' <summary>Après la minuterie : la saisie, puis OK.</summary>
    Private Shared Sub f_Valider(ByVal p_Form As Form, ByVal p_Saisie As Action(Of Form))
        p_Form.BeginInvoke(New MethodInvoker(Sub()
                                                 p_Saisie(p_Form)
                                                 CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
                                             End Sub))
    End Sub

    ''' <summary>
    ''' Le mot de passe changé par frmDialogPassword (ouverte des préférences), sur une session du
    ''' serveur : le user se connecte ensuite avec le nouveau, plus avec l'ancien.
    ''' </summary>
    <Fact>
    Public Sub Mot_De_Passe_Change()
        ' Le user créé dans l'administration des users, qui l'envoie au serveur
        Dim l_Synchro As New claAppSynchro(F.Bag, True)
        Assert.True(l_Synchro.Debute_Administration_Users(), l_Synchro.CompteRendu_Session)
        Dim l_App As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        l_App.New_Detail_User(ds)
        ds.crmp_user(0).login = "cpetit"
        ds.crmp_user(0).password = "Ancien1"
        ds.crmp_user(0).id_env = 1
        Assert.True(l_App.Add_Detail_User(ds), l_App.ErrorMsg)
        l_Synchro.Termine_Administration_Users()
        Dim l_Id_Avant As Integer = F.Bag.UserProfile.Id_User
        F.Bag.UserProfile.Id_User = ds.crmp_user(0).id_user
        Dim l_Messages As New List(Of String)
        Try
            Using l_Fenetre As New ReflexClient.frmDialogPassword
                Sans_Message(Of Form)(Sub()
                                          Assert.True(l_Fenetre.Formulaire_Configurer(F.Bag))
                                          l_Fenetre.Show()
                                          CType(Champ(l_Fenetre, "_txt_Nouveau_Mot_de_Passe"), CalreVo.Controls.VSTextBox).BoxText = "Nouveau2"
                                          CType(Champ(l_Fenetre, "_txt_Confirmation_Mot_de_Passe"), CalreVo.Controls.VSTextBox).BoxText = "Nouveau2"
                                          CType(Champ(l_Fenetre, "_btn_OK"), Button).PerformClick()
                                      End Sub, Nothing, l_Messages)
            End Using
        Finally
            F.Bag.UserProfile.Id_User = l_Id_Avant
        End Try
        Assert.Equal({"MessageBoxForm: Votre mot de passe a été changé."}, l_Messages)
        Dim l_Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
        l_Bag.GlobalInfo = F.Bag.GlobalInfo
        l_Bag.UserProfile = New claUserProfile
        Assert.False(New claAppUser(l_Bag).Lecture_User_ET_Password("cpetit", "Ancien1"))
        Assert.True(New claAppUser(l_Bag).Lecture_User_ET_Password("cpetit", "Nouveau2"))
    End Sub

    ''' <summary>
    ''' Un commercial créé dans la liste « par environnement » de frmAdminParam paraît dans sa
    ''' grille ; mis dans une équipe nouvelle (frmAdminEquipeCom), il part au serveur avec elle
    ''' quand la fenêtre se ferme.
    ''' </summary>
    <Fact>
    Public Sub Parametre_Cree_Dans_La_Liste_Va_Au_Serveur()
        Dim l_Fenetre As New ReflexClient.frmAdminParam
        f_Administrer(Of ReflexClient.frmAdminParamSaisie)(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            Sub()
                CType(Champ(l_Fenetre, "_ongr_Param"), TabControl).SelectedTab = CType(Champ(l_Fenetre, "_ong_Param2"), TabPage)
                Dim l_Liste As ListBox = CType(Champ(l_Fenetre, "_lis_Param2"), ListBox)
                l_Liste.SelectedIndex = l_Liste.Items.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("id")) = eSchemaTable.crmp_commercial)
                CType(Champ(l_Fenetre, "_btn_ts_Param_Nouveau"), ToolStripButton).PerformClick()
            End Sub,
            Sub(p_Saisie) p_Saisie.Controls.OfType(Of CalreVo.Controls.VSTextBox).First(Function(b) b.Name = "txt_lib_commercial").BoxText = "Vendeur Sud",
            Sub()
                Assert.Contains("Vendeur Sud", CType(CType(Champ(l_Fenetre, "_gri_Param"), CalreVo.Controls.VSDataGrid).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("lib_commercial").ToString))
                ' Les équipes de la liste des commerciaux : une équipe nouvelle, où l'on ajoute le commercial
                Dim l_Messages As New List(Of String)
                Sans_Message(Of ReflexClient.frmAdminEquipeCom)(Sub() CType(Champ(l_Fenetre, "_btn_EquipeCom"), Button).PerformClick(),
                    Sub(p_Equipes)
                        CType(Champ(p_Equipes, "_btn_ts_EquipeCom_Nouveau"), ToolStripButton).PerformClick()
                        Dim l_Commerciaux As ListView = CType(Champ(p_Equipes, "_lvw_Commercial"), ListView)
                        l_Commerciaux.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Vendeur Sud").Selected = True
                        CType(Champ(p_Equipes, "_btn_Ajouter"), Button).PerformClick()
                    End Sub, l_Messages)
                Assert.Empty(l_Messages)
            End Sub)
        Assert.Equal(1, f_Compter_Serveur("SELECT COUNT(*) FROM crmp_commercial c JOIN crmp_equipecom e ON e.id_equipecom = c.id_equipecom WHERE c.lib_commercial = @lib AND e.lib_equipecom = 'Nouvelle équipe'", "Vendeur Sud"))
    End Sub

    ''' <summary>
    ''' Un champ paramétrable de la fiche société créé dans frmAdminMeta (colonne de gauche) paraît
    ''' dans sa grille et part au serveur quand la fenêtre se ferme.
    ''' </summary>
    <Fact>
    Public Sub Champ_Parametrable_Cree_Va_Au_Serveur()
        Dim l_Fenetre As New ReflexClient.frmAdminMeta
        f_Administrer(Of ReflexClient.frmAdminMetaSaisie)(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            Sub() CType(Champ(l_Fenetre, "_btn_ts_Param1_Nouveau"), ToolStripButton).PerformClick(),
            Sub(p_Saisie) CType(Champ(p_Saisie, "_txt_lib_champ"), CalreVo.Controls.VSTextBox).BoxText = "Effectif",
            Sub() Assert.Contains("Effectif", CType(Champ(l_Fenetre, "dv_ListeMetaChamp1"), DataView).Cast(Of DataRowView).Select(Function(r) r("lib_champ").ToString)))
        Assert.Equal(1, f_Compter_Serveur("SELECT COUNT(*) FROM crmp_meta_champ WHERE lib_champ = @lib", "Effectif"))
    End Sub

    ''' <summary>
    ''' Un champ « Région » de type Liste : la boîte de la liste paraît dès ce type choisi, « Nombre entier »
    ''' la cache aussitôt ; la liste « Régions » choisie, le champ part au serveur avec elle.
    ''' </summary>
    <Fact>
    Public Sub Champ_Parametrable_Liste_Garde_Sa_Liste()
        Dim l_Fenetre As New ReflexClient.frmAdminMeta
        Dim l_Visible As New List(Of Boolean)
        f_Administrer(Of ReflexClient.frmAdminMetaSaisie)(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            Sub()
                claListeTest.Ajouter_Ligne("crmp_meta_list", 7, Sub(r, c) If c.ColumnName = "lib_meta_list" Then r(c) = "Régions")
                CType(Champ(l_Fenetre, "_btn_ts_Param1_Nouveau"), ToolStripButton).PerformClick()
            End Sub,
            Sub(p_Saisie)
                CType(Champ(p_Saisie, "_txt_lib_champ"), CalreVo.Controls.VSTextBox).BoxText = "Région"
                Dim l_Type As CalreVo.Controls.VSComboBox = CType(Champ(p_Saisie, "_cbo_Type_champ"), CalreVo.Controls.VSComboBox)
                Dim l_Liste As CalreVo.Controls.VSComboBox = CType(Champ(p_Saisie, "_cbo_Meta_list"), CalreVo.Controls.VSComboBox)
                For Each l_Choix As String In {"Liste", "Nombre entier", "Liste"}
                    l_Type.SelectedIndex = l_Type.GetIndexOf(l_Choix)
                    l_Visible.Add(l_Liste.Visible)
                Next
                l_Liste.SelectedIndex = l_Liste.GetIndexOf("Régions")
            End Sub,
            Sub() Assert.Contains("Région", CType(Champ(l_Fenetre, "dv_ListeMetaChamp1"), DataView).Cast(Of DataRowView).Select(Function(r) r("lib_champ").ToString)))
        Assert.Equal({True, False, True}, l_Visible)
        Assert.Equal(1, f_Compter_Serveur("SELECT COUNT(*) FROM crmp_meta_champ c JOIN crmp_meta_list l ON l.id_meta_list = c.id_meta_list WHERE c.lib_champ = @lib AND l.lib_meta_list = 'Régions'", "Région"))
    End Sub

    ''' <summary>La liste des pays, dont la clé est un code en lettres, paraît dans la grille de frmAdminParam.</summary>
    <Fact>
    Public Sub Liste_Des_Pays_Parait_Dans_La_Grille()
        ' Les listes de la GRC, que la licence et le serveur ouvrent (claWinUser.Definir_Options)
        Dim l_User As Object = GetType(ReflexClient.frmAdminParam).Assembly.GetType("ReflexClient.Global").GetField("g_WinUser").GetValue(Nothing)
        GetType(ReflexClient.claWinUser).GetField("_Option_CRM_Acceder", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(l_User, True)
        Dim l_Messages As New List(Of String)
        Dim l_Fenetre As New ReflexClient.frmAdminParam
        Try
            Sans_Message(Of Form)(Sub()
                                      Assert.True(l_Fenetre.Formulaire_Configurer(F.Bag))
                                      l_Fenetre.Show()
                                      Dim l_Liste As ListBox = CType(Champ(l_Fenetre, "_lis_Param1"), ListBox)
                                      l_Liste.SelectedIndex = l_Liste.Items.Cast(Of DataRowView).ToList.FindIndex(Function(r) CInt(r("id")) = eSchemaTable.crmp_pays)
                                  End Sub, Nothing, l_Messages)
            Assert.Contains("FR", CType(CType(Champ(l_Fenetre, "_gri_Param"), CalreVo.Controls.VSDataGrid).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("cod_pays").ToString))
        Finally
            Sans_Message(Of Form)(Sub() l_Fenetre.Close(), Nothing, l_Messages)
            l_Fenetre.Dispose()
        End Try
        Assert.Empty(l_Messages)
    End Sub

    ''' <summary>
    ''' L'onglet Maintenance des paramètres, que seul le super-utilisateur voit : un traitement
    ''' manuel n'est créé qu'avec le mot de passe du jour ; sans lui, rien n'est ajouté.
    ''' </summary>
    <Fact>
    Public Sub Traitement_Manuel_Refuse_Sans_Mot_De_Passe()
        Dim l_Roles As Long = F.Bag.UserProfile.Privilege.Roles
        F.Bag.UserProfile.Privilege.Roles = claUserPrivilege.SetToRole(l_Roles, ePrivilege.SuperUser, True)
        Dim l_Messages As New List(Of String)
        Dim l_Fenetre As New ReflexClient.frmAdminParam
        Try
            Sans_Message(Of Form)(Sub()
                                      Assert.True(l_Fenetre.Formulaire_Configurer(F.Bag))
                                      l_Fenetre.Show()
                                      CType(Champ(l_Fenetre, "_ongr_Param"), TabControl).SelectedTab = CType(Champ(l_Fenetre, "_ong_Param3"), TabPage)
                                      CType(Champ(l_Fenetre, "_lis_Param3"), ListBox).SelectedIndex = 1
                                      CType(Champ(l_Fenetre, "_btn_ts_Param_Nouveau"), ToolStripButton).PerformClick()
                                  End Sub, Nothing, l_Messages)
            Assert.Equal(0, CType(Champ(l_Fenetre, "dv_ListeTraitement"), DataView).Count)
        Finally
            Sans_Message(Of Form)(Sub() l_Fenetre.Close(), Nothing, l_Messages)
            l_Fenetre.Dispose()
            F.Bag.UserProfile.Privilege.Roles = l_Roles
        End Try
        Assert.Equal(2, l_Messages.Count)
        Assert.EndsWith("mot de passe invalide.", l_Messages(1))
    End Sub

    ''' <summary>
    ''' La fenêtre d'administration ouverte sur sa session du serveur, comme frmMain l'ouvre ;
    ''' p_Ouvrir y ouvre la saisie T, que p_Saisie remplit et valide ; p_Verifier, puis la fenêtre
    ''' se ferme (et la session avec elle), sans autre boîte.
    ''' </summary>
    Private Sub f_Administrer(Of T As Form)(ByVal p_Fenetre As Form, ByVal p_Configurer As Func(Of Boolean), ByVal p_Ouvrir As Action, ByVal p_Saisie As Action(Of Form), ByVal p_Verifier As Action)
        Dim l_Messages As New List(Of String)
        Try
            Sans_Message(Of T)(Sub()
                                   Assert.True(p_Configurer())
                                   p_Fenetre.Show()
                                   p_Ouvrir()
                               End Sub, p_Saisie, l_Messages)
            Assert.Empty(l_Messages)
            p_Verifier()
        Finally
            Sans_Message(Of Form)(Sub() p_Fenetre.Close(), Nothing, l_Messages)
            p_Fenetre.Dispose()
        End Try
        Assert.Empty(l_Messages)
    End Sub

    Private Function f_Compter_Serveur(ByVal p_Sql As String, ByVal p_Lib As String) As Integer
        Using l_Cnx As New SqlClient.SqlConnection("Data Source=" & F.AppLayer.Registry_Srv_Host & ";Initial Catalog=" & F.Base_Serveur & ";User ID=sa;Password=")
            l_Cnx.Open()
            Dim l_Cmd As New SqlClient.SqlCommand(p_Sql, l_Cnx)
            l_Cmd.Parameters.AddWithValue("@lib", p_Lib)
            Return CInt(l_Cmd.ExecuteScalar())
        End Using
    End Function

End Class
