Imports System.Windows.Forms

''' <summary>
''' Administration des utilisateurs comme frmAdminUserSaisie l'enregistre (claAppUser), puis la
''' connexion de ce user comme frmLoginUser la fait, et les droits que son profil en tire.
''' </summary>
<Collection("Synchro")>
Public Class UsersTests

    ''' <summary>
    ''' Shared through the "Synchro" collection, so every test here works on the same server base
    ''' and client base as SynchroTests. Rows left by one test stay for the next, which is why each
    ''' test uses its own logins and profile names.
    ''' </summary>
    Private ReadOnly F As SynchroFixture

    Public Sub New(ByVal p_Fixture As SynchroFixture)
        F = p_Fixture
        ' The forms read the program's global module fields, set here by reflection using the type
        ' name. xUnit builds a new instance of the class for each test, so this runs before every
        ' test and always points the forms at the fixture's application layer.
        Dim l_Global As Type = GetType(ReflexClient.frmAdminUser).Assembly.GetType("ReflexClient.Global")
        l_Global.GetField("g_AppLayer").SetValue(Nothing, F.AppLayer)
        l_Global.GetField("g_WinUser").SetValue(Nothing, New ReflexClient.claWinUser(F.Bag))
    End Sub

    ''' <summary>Crée le user comme la saisie : rôles posés par SetToRole, puis Add_Detail_User.</summary>
    Private Function f_Creer_User(ByVal p_Login As String, ByVal p_Roles As Long) As Integer
        ' Fills a new row at index 0 and saves it as the user entry form does. The id is read from
        ' the row after Add_Detail_User, and the login test compares it with the id loaded at
        ' connection.
        Dim l_App As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        l_App.New_Detail_User(ds)
        With ds.crmp_user(0)
            .login = p_Login
            .password = "Secret1"
            .nom = "Martin"
            .prenom = "Julie"
            .id_env = 1
            ' A bit mask built with claUserPrivilege.SetToRole; 0 grants no privilege.
            .roles = p_Roles
        End With
        Assert.True(l_App.Add_Detail_User(ds), l_App.ErrorMsg)
        Return ds.crmp_user(0).id_user
    End Function

    ''' <summary>Le sac d'un poste qui se connecte : son propre profil.</summary>
    Private Function f_Sac() As claBag
        ' Built without running claBag's constructor, as the fixture does. Only the two properties
        ' the login uses are set. GlobalInfo is shared with the fixture, so batch mode still sends
        ' messages to the journal. The empty UserProfile is filled by the login and stays separate
        ' from the fixture's profile.
        Dim l_Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
        l_Bag.GlobalInfo = F.Bag.GlobalInfo
        l_Bag.UserProfile = New claUserProfile
        Return l_Bag
    End Function

    <Fact>
    Public Sub User_Cree_Se_Connecte_Avec_Son_Mot_De_Passe()
        ' SetToRole starting from 0 sets exactly one privilege, so the rights checks below can
        ' tell it apart from the others.
        Dim l_Id As Integer = f_Creer_User("jmartin", claUserPrivilege.SetToRole(0, ePrivilege.Server_Des_Users_Admin, True))
        Dim l_Bag As claBag = f_Sac()
        Dim l_App As New claAppUser(l_Bag)

        ' The same password in another case is refused, and the login typed in upper case is
        ' accepted: the password is compared case for case, the login is not.
        Assert.False(l_App.Lecture_User_ET_Password("jmartin", "secret1"))
        Assert.True(l_App.Lecture_User_ET_Password("JMARTIN", "Secret1"), l_App.ErrorMsg)
        ' A successful login fills the profile of the bag given to claAppUser, with the id and the
        ' name of the saved row.
        Assert.Equal(l_Id, l_Bag.UserProfile.Id_User)
        Assert.Equal("Martin", l_Bag.UserProfile.Nom)
        ' frmMain n'ouvre l'administration des users qu'avec ce droit, celle des paramètres non
        Assert.True(l_Bag.UserProfile.Privilege.Get(ePrivilege.Server_Des_Users_Admin))
        ' Nothing but the granted bit is set, so a privilege that was not granted reads False.
        Assert.False(l_Bag.UserProfile.Privilege.Get(ePrivilege.Server_Paramètres_Admin))

        ' Un second user au même login est refusé
        Dim l_App2 As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        ' Saved through the fixture's bag, on the same bases where the first user already exists;
        ' only the login is filled.
        l_App2.New_Detail_User(ds)
        ds.crmp_user(0).login = "jmartin"
        Assert.False(l_App2.Add_Detail_User(ds))
    End Sub

    <Fact>
    Public Sub User_Desactive_Est_Refuse()
        ' No roles: the refusal below comes only from the deactivation.
        f_Creer_User("pdurand", 0)
        Dim l_App As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        Assert.True(l_App.Fill_Detail_User(ds, "pdurand"), l_App.ErrorMsg)
        ' Deactivation is an update of the existing row: it is read by login, actif is set to
        ' False, and the row is saved again.
        ds.crmp_user(0).actif = False
        Assert.True(l_App.Update_Detail_user(ds), l_App.ErrorMsg)

        ' A fresh bag, as for a new connection. The correct password is refused because the user
        ' is inactive.
        Assert.False(New claAppUser(f_Sac()).Lecture_User_ET_Password("pdurand", "Secret1"))
    End Sub

    ''' <summary>
    ''' La visibilité « de mon équipe » demande le droit et une équipe encadrée ; « mes » vient du
    ''' commercial seul ; poser un droit déjà posé ne touche pas les autres.
    ''' </summary>
    <Fact>
    Public Sub Droits_Du_Profil()
        ' Starting from 0, the result holds only this privilege. Setting it again must return the
        ' same mask, and clearing it must bring the mask back to 0.
        Dim l_Roles As Long = claUserPrivilege.SetToRole(0, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, True)
        Assert.Equal(l_Roles, claUserPrivilege.SetToRole(l_Roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, True))
        Assert.Equal(0L, claUserPrivilege.SetToRole(l_Roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, False))

        ' Initialiser turns Roles and the profile flags into the VoirCombo flags. It is called
        ' again after the flags change, because the derived flags are only updated by that call.
        Dim l_Profil As New claUserProfile
        l_Profil.Privilege.Roles = l_Roles
        l_Profil.Privilege.Initialiser()
        Assert.False(l_Profil.Privilege.VoirComboSocietesEquipeCom)
        Assert.False(l_Profil.Privilege.VoirComboSocietesMes)

        l_Profil.EquipeComEncadreeDefinie = True
        l_Profil.CommercialDefini = True
        l_Profil.Privilege.Initialiser()
        Assert.True(l_Profil.Privilege.VoirComboSocietesEquipeCom)
        Assert.True(l_Profil.Privilege.VoirComboSocietesMes)
        ' The privilege for every company was never set, so the broadest choice stays hidden.
        Assert.False(l_Profil.Privilege.VoirComboSocietesToutes)
    End Sub

    ''' <summary>
    ''' La fenêtre d'administration ouverte comme frmMain l'ouvre (Formulaire_Configurer, puis ShowDialog) et
    ''' menée comme un utilisateur : à chaque tour de la minuterie, la fenêtre modale du dessus passe à l'étape
    ''' suivante, qui rend False quand ce n'est pas la sienne. Les autres boîtes de message sont fermées et leur
    ''' texte rendu ; la dernière étape ferme la fenêtre.
    ''' </summary>
    Private Shared Function f_Administrer(ByVal p_Fenetre As Form, ByVal p_Configurer As Func(Of Boolean), ByVal ParamArray p_Etapes() As Func(Of Form, Boolean)) As List(Of String)
        ' l_Etape is the index of the next step to match. l_Tours counts every tick that finds a
        ' modal form, over the whole run.
        Dim l_Messages As New List(Of String)
        Dim l_Etape As Integer = 0, l_Tours As Integer = 0
        ' A Windows Forms timer ticks on the UI thread. While ShowDialog blocks the test, its
        ' message loop keeps running, so the tick handler can drive the dialogs from inside that
        ' loop.
        Using l_Minuterie As New Timer With {.Interval = 200}
            AddHandler l_Minuterie.Tick, Sub()
                                             ' OpenForms keeps the order in which forms were
                                             ' opened, so the last visible modal form is the
                                             ' dialog on top.
                                             Dim l_Form As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                             If l_Form Is Nothing Then Exit Sub
                                             l_Tours += 1
                                             ' Past 300 ticks of 200 ms, about a minute in all,
                                             ' each tick records the top dialog as left open and
                                             ' closes it. The run therefore ends, and the step
                                             ' check reports where it stopped.
                                             If l_Tours > 300 Then
                                                 l_Messages.Add(l_Form.GetType.Name & " reste ouverte")
                                                 l_Form.Close()
                                             ElseIf l_Etape < p_Etapes.Length AndAlso p_Etapes(l_Etape)(l_Form) Then
                                                 l_Etape += 1
                                             ElseIf l_Form.GetType.Name = "MessageBoxForm" Then
                                                 l_Messages.Add(f_Texte(l_Form))
                                                 l_Form.Close()
                                             End If
                                         End Sub
            ' Une erreur que rien ne prend va dans les messages, comme le programme la montre (ClaWin1Layer.OnApplicationError)
            Dim l_Erreur As Threading.ThreadExceptionEventHandler = Sub(s, e) l_Messages.Add(e.Exception.ToString)
            ' Exceptions from event handlers run under the dialog's message loop are reported
            ' through Application.ThreadException. The handler is removed in Finally so it does
            ' not outlive this run.
            AddHandler Application.ThreadException, l_Erreur
            ' The timer starts before the configuration, so a modal box raised while configuring
            ' is handled too.
            l_Minuterie.Start()
            Try
                Assert.True(p_Configurer())
                ' Returns once the last step, or the time limit, has closed the window.
                p_Fenetre.ShowDialog()
            Finally
                RemoveHandler Application.ThreadException, l_Erreur
            End Try
        End Using
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        p_Fenetre.Dispose()
        ' Every step must have been matched. Otherwise the message gives the index of the first
        ' step that never matched, followed by the collected messages, for example "étape 3 :
        ' ...".
        Assert.True(l_Etape = p_Etapes.Length, "étape " & l_Etape & " : " & String.Join(" | ", l_Messages))
        Return l_Messages
    End Function

    Private Shared Function Champ(ByVal p_Objet As Object, ByVal p_Nom As String) As Object
        ' Reads an instance field by name, public or not. A control declared WithEvents in VB is
        ' stored in a field whose name starts with an underscore, which is why callers add "_" to
        ' control names. A wrong name makes GetField return Nothing, and the call fails.
        Return p_Objet.GetType.GetField(p_Nom, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(p_Objet)
    End Function

    Private Shared Function f_Texte(ByVal p_Boite As Form) As String
        ' The message box text is taken from a private field of the message box form, which is
        ' recognised only by its type name.
        Return CStr(p_Boite.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p_Boite))
    End Function

    ''' <summary>Une étape sur la fenêtre de type T : p_Action, après la minuterie.</summary>
    Private Shared Function Sur(Of T As Form)(ByVal p_Action As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(p_Form)
                   ' A form of another type returns False without acting, so f_Administrer keeps
                   ' this step for a later tick.
                   If Not TypeOf p_Form Is T Then Return False
                   ' The action is queued to run after the tick handler returns. A click that
                   ' opens another dialog with ShowDialog therefore does not hold the handler, and
                   ' the step counter is advanced before the new dialog appears.
                   p_Form.BeginInvoke(New MethodInvoker(Sub() p_Action(CType(p_Form, T))))
                   Return True
               End Function
    End Function

    ''' <summary>Une étape : la boîte de message au texte p_Texte, fermée.</summary>
    Private Shared Function Message(ByVal p_Texte As String) As Func(Of Form, Boolean)
        Return Function(p_Boite)
                   ' The text must match exactly, line breaks and spaces included. Otherwise
                   ' f_Administrer records the box as unexpected.
                   If p_Boite.GetType.Name <> "MessageBoxForm" OrElse f_Texte(p_Boite) <> p_Texte Then Return False
                   ' Closing is done at once, because it opens nothing that would block the
                   ' handler.
                   p_Boite.Close()
                   Return True
               End Function
    End Function

    ''' <summary>Un clic sur le bouton (ou bouton de barre) nommé.</summary>
    Private Shared Sub Cliquer(ByVal p_Form As Form, ByVal p_Nom As String)
        Dim l_Objet As Object = Champ(p_Form, "_" & p_Nom)
        ' Toolbar buttons are ToolStripItem and form buttons are Button; both raise their Click as
        ' a user click would.
        If TypeOf l_Objet Is ToolStripItem Then CType(l_Objet, ToolStripItem).PerformClick() Else CType(l_Objet, Button).PerformClick()
    End Sub

    Private Shared Sub Saisir(ByVal p_Form As Form, ByVal p_Champ As String, ByVal p_Texte As String)
        ' The text goes through BoxText of the program's own text box.
        CType(Champ(p_Form, "_" & p_Champ), CalreVo.Controls.VSTextBox).BoxText = p_Texte
    End Sub

    ''' <summary>La ligne de la liste p_Grille (vue p_Vue) dont la colonne p_Colonne vaut p_Valeur est choisie.</summary>
    Private Shared Sub Choisir(ByVal p_Form As Form, ByVal p_Grille As String, ByVal p_Vue As String, ByVal p_Colonne As String, ByVal p_Valeur As String)
        ' The view is passed by its full field name. Only the grid gets the "_" prefix.
        Dim l_Vue As DataView = CType(Champ(p_Form, p_Vue), DataView)
        ' The row is looked up in the view's order, and that index is passed to the grid's Select.
        ' Single fails the step when no row or several rows hold the value.
        CType(Champ(p_Form, "_" & p_Grille), CalreVo.Controls.VSDataGrid).Select(Enumerable.Range(0, l_Vue.Count).Single(Function(i) CStr(l_Vue(i)(p_Colonne)) = p_Valeur))
    End Sub

    ''' <summary>Le verrou du serveur est libre : une autre session d'administration le prend, puis le rend.</summary>
    Private Sub f_Verrou_Libre()
        ' Taking the lock for a profile session succeeds only when it is free. Running this after
        ' the window closed checks that Terminer gave it back. Releasing it again leaves it free
        ' for the next test.
        Dim l_Synchro As New claAppSynchro(F.Bag, True)
        Assert.True(l_Synchro.Debute_Administration_Profils(), l_Synchro.CompteRendu_Session)
        l_Synchro.Termine_Administration_Profils()
    End Sub

    Private Function f_Serveur(ByVal p_Sql As String, ByVal p_Valeur As String) As Object
        ' Connects straight to the server base named by the fixture, without the application
        ' layer, so the tests see only what actually reached the server.
        Using l_Cnx As New SqlClient.SqlConnection("Data Source=" & F.AppLayer.Registry_Srv_Host & ";Initial Catalog=" & F.Base_Serveur & ";User ID=sa;Password=")
            l_Cnx.Open()
            Dim l_Cmd As New SqlClient.SqlCommand(p_Sql, l_Cnx)
            ' The tested value is always passed as the @val parameter. Only the fixed parts of a
            ' query are built as text.
            l_Cmd.Parameters.AddWithValue("@val", p_Valeur)
            ' ExecuteScalar returns the first column of the first row. COUNT(*) gives an integer,
            ' which callers convert with CInt.
            Return l_Cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Les saisies de frmAdminUserSaisie, validées par son bouton.</summary>
    Private Shared Function f_Saisie_User(ByVal p_Login As String, ByVal p_Nom As String, ByVal p_Mot_De_Passe As String) As Func(Of Form, Boolean)
        Return Sur(Of ReflexClient.frmAdminUserSaisie)(Sub(p_Saisie)
                                                            ' Nothing leaves the login field untouched. The
                                                            ' modification step uses it to change only the name
                                                            ' and the password fields.
                                                            If p_Login IsNot Nothing Then Saisir(p_Saisie, "txt_Login", p_Login)
                                                            Saisir(p_Saisie, "txt_Nom", p_Nom)
                                                            Saisir(p_Saisie, "txt_Nouveau_Mot_de_Passe", p_Mot_De_Passe)
                                                            ' Both password fields always get the same text, an
                                                            ' empty string included.
                                                            Saisir(p_Saisie, "txt_Confirmation_Mot_de_Passe", p_Mot_De_Passe)
                                                            ' rattaché à l'environnement de la base
                                                            Dim l_Env As CheckBox = CType(Champ(p_Saisie, "_chk_Env"), CheckBox)
                                                            ' OnClick is called rather than setting Checked, so
                                                            ' the box's click handling runs as a user click
                                                            ' would. It is called only when unchecked, because a
                                                            ' click toggles the box.
                                                            If Not l_Env.Checked Then GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Env, {EventArgs.Empty})
                                                            Cliquer(p_Saisie, "btn_Valider")
                                                        End Sub)
    End Function

    ' Deux users créés puis l'un modifié depuis l'administration des users, un login vide refusé par le
    ' message du programme ; tout va au serveur et son verrou est rendu à la fermeture.
    <Fact>
    Public Sub Users_Crees_Modifies_Dans_L_Administration()
        Dim l_Fenetre As New ReflexClient.frmAdminUser
        ' The first entry, with an empty login, raises the program's message. The next step closes
        ' it, and the same entry window, still open, then receives a valid entry. The modification
        ' chooses the first user in the list, then reopens the entry window with the login left as
        ' it was. Terminer closes the window.
        Dim l_Messages As List(Of String) = f_Administrer(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            Sur(Of ReflexClient.frmAdminUser)(Sub(p) Cliquer(p, "btn_ts_AdminUser_Nouveau")),
            f_Saisie_User("", "Leroy", "Secret1"),
            Message("Le login doit être renseigné et comporter de 3 à 15 caractères."),
            f_Saisie_User("aleroy", "Leroy", "Secret1"),
            Sur(Of ReflexClient.frmAdminUser)(Sub(p) Cliquer(p, "btn_ts_AdminUser_Nouveau")),
            f_Saisie_User("bnoel", "Noel", "Secret2"),
            Sur(Of ReflexClient.frmAdminUser)(Sub(p)
                                                   Choisir(p, "gri_ListeUser", "dv_ListeUser", "login", "aleroy")
                                                   Cliquer(p, "btn_ts_AdminUser_Modifier")
                                               End Sub),
            f_Saisie_User(Nothing, "Leroy-Martin", ""),
            Sur(Of ReflexClient.frmAdminUser)(Sub(p) Cliquer(p, "btn_Terminer")))
        ' No unexpected message box and no unhandled exception occurred while the window was open.
        Assert.Empty(l_Messages)
        ' Read on the server, so the modified name must have been sent when the window closed.
        Assert.Equal("Leroy-Martin", f_Serveur("SELECT nom FROM crmp_user WHERE login = @val", "aleroy"))
        Assert.Equal("Noel", f_Serveur("SELECT nom FROM crmp_user WHERE login = @val", "bnoel"))
        f_Verrou_Libre()
    End Sub

    ''' <summary>Le nom saisi dans frmAdminProfilSaisie, validé par son bouton.</summary>
    Private Shared Function f_Saisie_Profil(ByVal p_Nom As String) As Func(Of Form, Boolean)
        Return Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p_Saisie)
                                                              ' The name is typed, then validated in the same
                                                              ' queued action.
                                                              Saisir(p_Saisie, "txt_NomProfil", p_Nom)
                                                              Cliquer(p_Saisie, "btn_Valider")
                                                          End Sub)
    End Function

    ' Deux profils créés depuis l'administration des profils ouverte sur une base qui n'en a pas encore, puis
    ' l'un renommé et doté d'un droit sur un champ (frmAdminProfilChampSaisie) ; tout va au serveur et son
    ' verrou est rendu à la fermeture.
    <Fact>
    Public Sub Profils_Crees_Avec_Droit_Sur_Un_Champ()
        ' The profile windows read the front lists from the global cache, so a filled cache is put
        ' in g_AppCache by reflection before the window is built.
        Dim l_Cache As New claAppCache(1, 1, True)
        l_Cache.Fill_Listes_frontales()
        GetType(ReflexClient.frmAdminProfil).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").SetValue(Nothing, l_Cache)
        Dim l_Fenetre As New ReflexClient.frmAdminProfil
        Dim l_Messages As List(Of String) = f_Administrer(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p)
                                                     p.ActiveControl = CType(Champ(p, "_gri_ListeProfil"), Control) ' un clic dans la liste vide
                                                     Cliquer(p, "btn_ts_AdminProfil_Nouveau")
                                                 End Sub),
            f_Saisie_Profil("Commerciaux"),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p) Cliquer(p, "btn_ts_AdminProfil_Nouveau")),
            f_Saisie_Profil("Direction"),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p)
                                                     ' The row is chosen by its label, then opened for
                                                     ' modification in frmAdminProfilSaisie.
                                                     Choisir(p, "gri_ListeProfil", "_dvListeProfil", "lib_profil", "Commerciaux")
                                                     Cliquer(p, "btn_ts_AdminProfil_Modifier")
                                                 End Sub),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p)
                                                           Saisir(p, "txt_NomProfil", "Commerciaux Sud")
                                                           ' The profile is renamed, then the new-field-right
                                                           ' window is opened on top of it.
                                                           Cliquer(p, "btn_ts_AdminChamp_Nouveau")
                                                       End Sub),
            Sur(Of ReflexClient.frmAdminProfilChampSaisie)(Sub(p)
                                                                ' un champ de la fiche société, pour tous les types, en consultation seulement
                                                                For Each l_Liste As String In {"cbo_Table", "cbo_Type", "cbo_Champ"}
                                                                    ' The first entry of each list is chosen, in the
                                                                    ' order table, type, field.
                                                                    CType(Champ(p, "_" & l_Liste), CalreVo.Controls.VSComboBox).SelectedIndex = 0
                                                                Next
                                                                CType(Champ(p, "_rdo_Visualisation"), RadioButton).Checked = True
                                                                Cliquer(p, "btn_Valider")
                                                            End Sub),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p) Cliquer(p, "btn_Valider")),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p) Cliquer(p, "btn_Terminer")))
        Assert.Empty(l_Messages)
        ' Exactly one row, so the profile was neither lost nor sent twice.
        Assert.Equal(1, CInt(f_Serveur("SELECT COUNT(*) FROM crmp_profil WHERE lib_profil = @val", "Direction")))
        ' The field right is stored under the renamed profile.
        Assert.Equal(1, CInt(f_Serveur("SELECT COUNT(*) FROM crmp_profil_champ c JOIN crmp_profil p ON p.id_profil = c.id_profil WHERE p.lib_profil = @val", "Commerciaux Sud")))
        f_Verrou_Libre()
    End Sub

    ' Le droit de transformer un prospect en concurrent, coché sur un profil existant, va au serveur et se
    ' relit coché quand le profil est rouvert.
    <Fact>
    Public Sub Profil_Garde_Le_Droit_Prospect_Vers_Concurrent()
        Dim l_Cache As New claAppCache(1, 1, True)
        l_Cache.Fill_Listes_frontales()
        GetType(ReflexClient.frmAdminProfil).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").SetValue(Nothing, l_Cache)
        ' Set inside a step on the UI thread and read once f_Administrer has returned.
        Dim l_Relu As Boolean = False
        Dim l_Fenetre As New ReflexClient.frmAdminProfil
        ' One step kept in a variable, so it can be passed twice: once to open the new profile and
        ' once to reopen it after saving.
        Dim l_Ouvrir As Func(Of Form, Boolean) = Sur(Of ReflexClient.frmAdminProfil)(Sub(p)
                                                                                          Choisir(p, "gri_ListeProfil", "_dvListeProfil", "lib_profil", "Acheteurs")
                                                                                          Cliquer(p, "btn_ts_AdminProfil_Modifier")
                                                                                      End Sub)
        Dim l_Messages As List(Of String) = f_Administrer(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p)
                                                     p.ActiveControl = CType(Champ(p, "_gri_ListeProfil"), Control)
                                                     Cliquer(p, "btn_ts_AdminProfil_Nouveau")
                                                 End Sub),
            f_Saisie_Profil("Acheteurs"),
            l_Ouvrir,
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p)
                                                           ' la case ne s'ouvre qu'avec la création des concurrents
                                                           CType(Champ(p, "_chk_crea_Concurrent"), CheckBox).Checked = True
                                                           ' This second box can only be checked once the box
                                                           ' above is checked, hence the order.
                                                           CType(Champ(p, "_chk_Prospect_Concurrent"), CheckBox).Checked = True
                                                           Cliquer(p, "btn_Valider")
                                                       End Sub),
            l_Ouvrir,
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p)
                                                           ' Read from the reopened window, so the box shows
                                                           ' the saved value and not the one just clicked.
                                                           l_Relu = CType(Champ(p, "_chk_Prospect_Concurrent"), CheckBox).Checked
                                                           Cliquer(p, "btn_Valider")
                                                       End Sub),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p) Cliquer(p, "btn_Terminer")))
        Assert.Empty(l_Messages)
        Assert.True(l_Relu)
        ' The right is stored as a key of the profile's crmp_profil_regis rows, with the value "O"
        ' when checked.
        Assert.Equal("O", f_Serveur("SELECT r.valeur FROM crmp_profil_regis r JOIN crmp_profil p ON p.id_profil = r.id_profil WHERE p.lib_profil = @val AND r.cle = 'autorisation_transfo_prospect_concurrent'", "Acheteurs"))
        f_Verrou_Libre()
    End Sub

    ''' <summary>Une étape : la boîte de message au texte p_Texte reçoit Non.</summary>
    Private Shared Function Non(ByVal p_Texte As String) As Func(Of Form, Boolean)
        Return Function(p_Boite)
                   ' Exact text match, as in Message.
                   If p_Boite.GetType.Name <> "MessageBoxForm" OrElse f_Texte(p_Boite) <> p_Texte Then Return False
                   ' The No button is found by its text with the "&" mnemonic removed, and Single
                   ' requires exactly one. The click is queued to run after the tick, because
                   ' answering lets the code that asked the question carry on.
                   p_Boite.BeginInvoke(New MethodInvoker(Sub() p_Boite.Controls.OfType(Of Button).Single(Function(b) b.Text.Replace("&", "") = "No").PerformClick()))
                   Return True
               End Function
    End Function

    ''' <summary>Dans frmAdminProfilChampSaisie, un champ de la fiche société pour tous les types, en consultation seulement, validé.</summary>
    Private Shared Function f_Saisie_Droit() As Func(Of Form, Boolean)
        ' Same entries as the inline field-right step in Profils_Crees_Avec_Droit_Sur_Un_Champ:
        ' the first entry of each list, consultation only.
        Return Sur(Of ReflexClient.frmAdminProfilChampSaisie)(Sub(p)
                                                                   For Each l_Liste As String In {"cbo_Table", "cbo_Type", "cbo_Champ"}
                                                                       CType(Champ(p, "_" & l_Liste), CalreVo.Controls.VSComboBox).SelectedIndex = 0
                                                                   Next
                                                                   CType(Champ(p, "_rdo_Visualisation"), RadioButton).Checked = True
                                                                   Cliquer(p, "btn_Valider")
                                                               End Sub)
    End Function

    ''' <summary>Le profil p_Nom créé depuis frmAdminProfil ouverte, puis rouvert.</summary>
    Private Shared Function f_Profil_Cree_Rouvert(ByVal p_Nom As String) As Func(Of Form, Boolean)()
        ' Three steps returned as an array: create from the list, type the name, reopen it.
        ' Callers can use them apart; for example they reuse the third step to reopen the profile,
        ' or take only the first step to start a creation.
        Return {Sur(Of ReflexClient.frmAdminProfil)(Sub(p)
                                                         p.ActiveControl = CType(Champ(p, "_gri_ListeProfil"), Control)
                                                         Cliquer(p, "btn_ts_AdminProfil_Nouveau")
                                                     End Sub),
                f_Saisie_Profil(p_Nom),
                Sur(Of ReflexClient.frmAdminProfil)(Sub(p)
                                                         Choisir(p, "gri_ListeProfil", "_dvListeProfil", "lib_profil", p_Nom)
                                                         Cliquer(p, "btn_ts_AdminProfil_Modifier")
                                                     End Sub)}
    End Function

    ''' <summary>Le nombre de droits sur un champ du profil p_Profil au serveur, et leur plus grande habilitation.</summary>
    Private Function f_Droits(ByVal p_Profil As String) As String
        ' Runs two queries on the same join and joins their results with ":". One right whose
        ' highest habilitation is 1 gives "1:1", which is what the tests that use it expect.
        Return String.Join(":", From l_Agregat In {"COUNT(*)", "MAX(c.habilitation)"} Select CStr(f_Serveur("SELECT " & l_Agregat & " FROM crmp_profil_champ c JOIN crmp_profil p ON p.id_profil = c.id_profil WHERE p.lib_profil = @val", p_Profil)))
    End Function

    ' Un droit enregistré, rouvert, changé, puis la fenêtre fermée sans OK et l'enregistrement refusé : le
    ' droit reste celui du serveur.
    <Fact>
    Public Sub Droit_Modifie_Puis_Refuse_Reste_Tel_Quel()
        Dim l_Cache As New claAppCache(1, 1, True)
        l_Cache.Fill_Listes_frontales()
        GetType(ReflexClient.frmAdminProfil).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").SetValue(Nothing, l_Cache)
        Dim l_Fenetre As New ReflexClient.frmAdminProfil
        ' Index 0 opens a creation, 1 names the profile, and 2 reopens it. The third step is used
        ' again further down.
        Dim l_Ouvrir() As Func(Of Form, Boolean) = f_Profil_Cree_Rouvert("Ventes")
        Dim l_Messages As List(Of String) = f_Administrer(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            l_Ouvrir(0), l_Ouvrir(1), l_Ouvrir(2),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p) Cliquer(p, "btn_ts_AdminChamp_Nouveau")),
            f_Saisie_Droit(),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p) Cliquer(p, "btn_Valider")),
            l_Ouvrir(2),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p)
                                                           ' Picks the only right, the one saved above with
                                                           ' habilitation 1, and opens it for modification.
                                                           Choisir(p, "gri_ListeChampProfil", "_dvListeChamp", "habilitation", "1")
                                                           Cliquer(p, "btn_ts_AdminChamp_Modifier")
                                                       End Sub),
            Sur(Of ReflexClient.frmAdminProfilChampSaisie)(Sub(p)
                                                                ' The change is made, then the window is closed
                                                                ' without OK. The profile window then asks whether
                                                                ' to save, and the next step answers No.
                                                                CType(Champ(p, "_rdo_Modification"), RadioButton).Checked = True
                                                                p.Close()
                                                            End Sub),
            Non("Voulez-vous enregistrer les modifications apportées au profil Ventes ?"),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p) Cliquer(p, "btn_Valider")),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p) Cliquer(p, "btn_Terminer")))
        Assert.Empty(l_Messages)
        ' Still a single right at its first habilitation: the change refused on the client never
        ' reached the server.
        Assert.Equal("1:1", f_Droits("Ventes"))
        f_Verrou_Libre()
    End Sub

    ' Un droit ajouté, puis un second ajout annulé ou fermé sans OK : le premier droit va seul au serveur.
    <Fact>
    Public Sub Droit_Garde_Apres_Des_Ajouts_Abandonnes()
        Dim l_Cache As New claAppCache(1, 1, True)
        l_Cache.Fill_Listes_frontales()
        GetType(ReflexClient.frmAdminProfil).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").SetValue(Nothing, l_Cache)
        Dim l_Fenetre As New ReflexClient.frmAdminProfil
        ' Same three steps as in the previous test, for another profile.
        Dim l_Ouvrir() As Func(Of Form, Boolean) = f_Profil_Cree_Rouvert("Achats")
        Dim l_Messages As List(Of String) = f_Administrer(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            l_Ouvrir(0), l_Ouvrir(1), l_Ouvrir(2),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p) Cliquer(p, "btn_ts_AdminChamp_Nouveau")),
            f_Saisie_Droit(),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p) Cliquer(p, "btn_ts_AdminChamp_Nouveau")),
            Sur(Of ReflexClient.frmAdminProfilChampSaisie)(Sub(p) Cliquer(p, "btn_Annuler")),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p) Cliquer(p, "btn_ts_AdminChamp_Nouveau")),
            Sur(Of ReflexClient.frmAdminProfilChampSaisie)(Sub(p) p.Close()),
            Sur(Of ReflexClient.frmAdminProfilSaisie)(Sub(p)
                                                           ' Both clicks run in the same queued action. The
                                                           ' window is checked after the first click to see
                                                           ' whether it is still open.
                                                           Cliquer(p, "btn_Valider")
                                                           If p.Visible Then Cliquer(p, "btn_Annuler") ' enregistrement refusé
                                                       End Sub),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p) Cliquer(p, "btn_Terminer")))
        Assert.Empty(l_Messages)
        ' One right only: the cancelled and closed additions did not add a second one.
        Assert.Equal("1:1", f_Droits("Achats"))
        f_Verrou_Libre()
    End Sub

    ' Un profil sans nom est refusé par le seul message du contrôle, sans tentative d'enregistrement ; nommé, il est créé.
    <Fact>
    Public Sub Profil_Sans_Nom_Refuse_Avant_L_Enregistrement()
        Dim l_Cache As New claAppCache(1, 1, True)
        l_Cache.Fill_Listes_frontales()
        GetType(ReflexClient.frmAdminProfil).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").SetValue(Nothing, l_Cache)
        Dim l_Fenetre As New ReflexClient.frmAdminProfil
        ' Only the first step of the helper is used, to open a creation. The empty name must raise
        ' exactly the expected box. Any second box would be recorded and make the empty-list check
        ' fail. The same entry window then gets a valid name.
        Dim l_Messages As List(Of String) = f_Administrer(l_Fenetre, Function() l_Fenetre.Formulaire_Configurer(F.Bag),
            f_Profil_Cree_Rouvert("")(0),
            f_Saisie_Profil(""),
            Message("Impossible de valider l'enregistrement pour " & vbCrLf & "Le libélle du profil doit être renseigné "),
            f_Saisie_Profil("Techniciens"),
            Sur(Of ReflexClient.frmAdminProfil)(Sub(p) Cliquer(p, "btn_Terminer")))
        Assert.Empty(l_Messages)
        ' One row with the valid name shows that the refused entry did not prevent the creation.
        Assert.Equal(1, CInt(f_Serveur("SELECT COUNT(*) FROM crmp_profil WHERE lib_profil = @val", "Techniciens")))
        f_Verrou_Libre()
    End Sub

End Class
