Imports System.Reflection

''' <summary>
''' Le programme derrière sa licence : une base cliente sur le remplaçant de SQL Server, déclarée
''' et initialisée depuis une base serveur du modèle livré (tests/Commun/claBasesModeleTest.vb)
''' où l'utilisateur « martin » est ajouté, les globales de Global.vb posées
''' comme claWin1Layer et le login les posent, puis la fenêtre principale chargée par
''' Formulaire_Init_User. Un chien de garde ferme les boîtes modales et arrête tout au bout de 2 min.
''' </summary>
Public Class ProgrammeFixture
    Implements IDisposable

    Public ReadOnly Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
    Public AppLayer As ClaAppLayer
    Public Main As ReflexClient.frmMain
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly _Serveur As claServeurSqlTest
    Private ReadOnly _Garde As Threading.Timer

    Public Sub New()
        _Garde = New Threading.Timer(Sub()
                                         If _Serveur IsNot Nothing Then _Serveur.Dispose()
                                         Environment.Exit(3)
                                     End Sub, Nothing, 120000, Threading.Timeout.Infinite)
        _Serveur = New claServeurSqlTest
        Try
            f_Demarrer()
        Catch
            Dispose() ' xunit ne libère pas une fixture dont le constructeur échoue
            Throw
        End Try
    End Sub

    Private Sub f_Demarrer()
        Bag.GlobalInfo = New claGlobalInfo
        Bag.UserProfile = New claUserProfile
        Bag.UserProfile.Id_Env = 1
        Bag.UserProfile.Id_User = 1
        AppLayer = New ClaAppLayer(Bag)
        Dim l_Bases As New claBasesModeleTest(Bag, AppLayer, _Serveur)
        f_Ligne("crmp_user", 1)
        f_Ligne("crmp_type_action", 1)
        f_Ligne("crmp_type_action", 2)
        f_Ligne("crmp_categorie_mem", 1)
        l_Bases.Declarer_Poste()

        ' Ce que claWin1Layer et le login (claWinUser, login « martin ») posent avant la fenêtre principale
        Dim l_Global As Type = GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global")
        l_Global.GetField("g_AppLayer").SetValue(Nothing, AppLayer)
        Dim l_User As New ReflexClient.claWinUser(Bag)
        GetType(ReflexClient.claWinUser).GetField("_SaisieLogin_Login", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(l_User, "martin")
        l_Global.GetField("g_WinUser").SetValue(Nothing, l_User)
        Assert.True(l_User.RechargerUser_Interactif())

        ' Ce que frmMain.Formulaire_Init_User pose avant d'ouvrir une fiche
        Recharger_Listes()

        ' frmMain sans son constructeur, puis le chargement qui suit le login.
        Dim l_Type As Type = GetType(ReflexClient.frmMain)
        Main = claFenetrePrincipaleTest.Construire(Bag)
        Main.Show() ' sans son constructeur, son Load (qui contrôle la licence) n'est pas branché
        ' Une société déjà dans la liste, que la saisie d'un homonyme retrouve
        Dim l_Societe As New claAppSociete(Bag), l_ds As New dsSociete0, l_dsMeta As New dsMetaData0
        l_Societe.New_Detail_Societe(l_ds, l_dsMeta)
        l_ds.crmd_societe(0).lib_societe = "Meunerie Petit"
        Assert.True(l_Societe.Add_Detail_Societe(l_ds, l_dsMeta), l_Societe.ErrorMsg)

        ' Formulaire_Init_User sans sa fenêtre de chargement (frmChargementAppli n'a pas encore ses ressources)
        Sans_Message(Sub()
                         For Each l_Etape As String In ("Formulaire_Charger_Liste_Users Formulaire_Charger_ComboBox Favoris_Charger_Liste " &
                                                        "Recents_Charger_Liste Formulaire_Charger_Liste Formulaire_Charger_Memo Formulaire_Init_Droits").Split(" "c)
                             l_Type.GetMethod(l_Etape, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, Type.EmptyTypes, Nothing).Invoke(Main, Nothing)
                         Next
                     End Sub)
        Assert.Empty(Messages)
        Dim l_Profil As New claAppProfil
        Dim l_dsProfil As New dsProfil1
        l_Profil.Fill_Detail_Profil(l_dsProfil, l_User.Id_Profil)
        l_Global.GetField("g_AppProfil").SetValue(Nothing, l_Profil)
        l_Type.GetField("_dsprofil", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Main, l_dsProfil)
    End Sub

    ''' <summary>Les listes de paramètres (g_AppCache) chargées comme au login.</summary>
    Public Sub Recharger_Listes()
        Dim l_Cache As New claAppCache(1, 1, True)
        l_Cache.Fill_Listes_frontales()
        GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").SetValue(Nothing, l_Cache)
    End Sub

    ''' <summary>Aucun écran choisi, comme Formulaire_Configurer le pose au chargement (le fixture ne passe pas par Load).</summary>
    Public Sub Sans_Ecran_Choisi()
        Dim l_Ecran As Reflection.FieldInfo = GetType(ReflexClient.frmMain).GetField("_EcranCourant", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If CShort(l_Ecran.GetValue(Main)) = 0 Then l_Ecran.SetValue(Main, -1S)
    End Sub

    ''' <summary>Ferme les boîtes de message que le travail ouvre et les garde dans Messages.</summary>
    Public Sub Sans_Message(ByVal p_Action As Action, Optional ByVal p_Repondre As Func(Of Form, Boolean) = Nothing)
        Messages.Clear()
        Using l_Minuterie As New Timer With {.Interval = 300}
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                                 If l_Form.Modal AndAlso Not (p_Repondre IsNot Nothing AndAlso p_Repondre(l_Form)) Then
                                                     Messages.Add(l_Form.GetType.Name & ": " & String.Join(" ", l_Form.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                                     l_Form.Close()
                                                 End If
                                             Next
                                         End Sub
            l_Minuterie.Start()
            p_Action()
        End Using
    End Sub

    Private Sub f_Ligne(ByVal p_Table As String, ByVal p_Cle As Object)
        claListeTest.Ajouter_Ligne(p_Table, p_Cle, Sub(l_Row, l_Col)
                                                      If l_Col.ColumnName = "login" Then l_Row(l_Col) = If(p_Cle.Equals(1), "martin", "")
                                                      If l_Col.ColumnName = "actif" Then l_Row(l_Col) = True
                                                      ' Un commercial : modifier, voir les annulés, voir toutes les sociétés, opportunités et actions
                                                      If p_Table = "crmp_user" AndAlso l_Col.ColumnName = "roles" Then l_Row(l_Col) = (1L << 5) Or (1L << 6) Or (1L << 11) Or (1L << 13) Or (1L << 15)
                                                      If p_Table = "crmp_type_action" AndAlso l_Col.ColumnName = "id_famille_action" Then l_Row(l_Col) = 1
                                                      If p_Table = "crmp_type_action" AndAlso l_Col.ColumnName = "recu" Then l_Row(l_Col) = p_Cle.Equals(2)
                                                      If p_Table = "crmp_categorie_mem" AndAlso l_Col.ColumnName = "code_couleur" Then l_Row(l_Col) = Drawing.Color.LightYellow.ToArgb
                                                  End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Main IsNot Nothing Then Main.Dispose()
            If AppLayer IsNot Nothing Then AppLayer.Terminer()
        Catch
        End Try
        _Serveur.Dispose()
        _Garde.Dispose()
    End Sub

End Class

<CollectionDefinition("Programme")>
Public Class ProgrammeCollection
    Implements ICollectionFixture(Of ProgrammeFixture)
End Class
