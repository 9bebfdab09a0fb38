''' <summary>
''' Une base serveur et une base cliente créées par la couche applicative sur le remplaçant de SQL
''' Server (tests/Commun/claServeurSqlTest.vb), comme l'administration les
''' crée ; la base cliente désigne la base serveur par ses lignes srv_host et srv_base.
''' </summary>
Public Class ServeurFixture
    Implements IDisposable

    ''' <summary>
    ''' Sac construit sans son constructeur : celui-ci crée le gestionnaire de licence, dont les
    ''' clés masquées font afficher un message. Les tests commencent derrière la licence.
    ''' </summary>
    Public ReadOnly Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
    Public AppLayer As ClaAppLayer
    Public ReadOnly Port As Integer
    Public Base_Serveur, Base_Cliente As String
    Public ReadOnly Serveur As New claServeurSqlTest
    Private ReadOnly _Registre As New CalreVo.Kernel.ClaRegistryManager
    Private _Instance_Avant As String

    Public Sub New()
        Port = Serveur.Port
        Try
            Assert.Empty(Boites(AddressOf f_Creer_Bases))
        Catch
            ' xunit ne libère pas un fixture dont la construction échoue
            Dispose()
            Throw
        End Try
    End Sub

    Private Sub f_Creer_Bases()
        ' L'instance SQL Server du poste, là où le programme la lit : le remplaçant la sert
        _Registre.LocalMachine = True
        _Instance_Avant = _Registre.Read("", CleWinReg_SQLServer_Instance, "")
        _Registre.Write("", CleWinReg_SQLServer_Instance, Serveur.Instance)
        Bag.GlobalInfo = New claGlobalInfo
        Bag.UserProfile = New claUserProfile
        ' g_AppLayer du programme, comme claWin2Layer.Initialiser_Application le pose
        AppLayer = New ClaAppLayer(Bag)
        GetType(AdminReflexClient.frmMainAdmin).Assembly.GetType("AdminReflexClient.Global").GetField("g_AppLayer").SetValue(Nothing, AppLayer)

        ' Le login reflexclient de l'application, puis les deux bases
        Assert.True(AppLayer.Connexion_Base_ERP(Ligne_Base("master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.Create_UserReflexClient, AppLayer.ErrorMsg)
        Base_Serveur = f_Creer_Base(eConnexion.cnxServeur)
        Base_Cliente = f_Creer_Base(eConnexion.cnxCliente)
        AppLayer.SauvegarderInfoBase("127.0.0.1," & Port, Base_Serveur, "admin", False, "essais", False)

        ' Deux bases clientes déclarées sur le serveur (la seconde, d'un autre poste, ne se synchronise
        ' plus), leurs sessions et une modification, comme la synchronisation les y laisse
        Executer_Serveur("INSERT INTO crmx_base (id_base, nom_base, nom_machine, nom_proprietaire, actif, id_session_sync, date_session_sync, sync_a_distance, type_client, type_moteur) " &
                         "VALUES (1, @p0, 'ATELIER', 'martin', 1, 2, GETDATE(), 1, 'standard', 'sql'), (2, 'reflexclient1', 'BUREAU', 'durand', 0, 3, GETDATE(), 1, 'standard', 'sql')", Base_Cliente)
        AppLayer.SauvegarderIDBase(1)
        Executer_Serveur("INSERT INTO crmx_session (id_session, id_base, type_session, session_terminee, date_debut, date_fin, duree, nb_modifs_in, nb_modifs_out, message, nb_erreurs, message_erreur) " &
                         "VALUES (1, 1, 'CLBU', 1, @p0, @p0, 5, 10, 0, 'OK', 0, '-'), (2, 1, 'SYNC', 1, @p1, @p1, 3, 1, 2, 'OK', 0, '-'), (3, 2, 'SDOC', 1, @p1, @p1, 2, 0, 0, 'Erreur réseau', 1, 'Délai dépassé')", Today.AddDays(-10), Today.AddDays(-1))
        Executer_Serveur("INSERT INTO crmx_modif_histo (id_modif_histo, id_session, num_modif_session, id_modif, id_table, id_cle_table, id_colonne, val_text_avant, val_text_apres, date_modif) " &
                         "VALUES (1, 2, 1, 1, @p0, 5, 1, 'Martin', 'Martin SA', @p1)", CInt(eSchemaTable.crmd_societe), Today.AddDays(-1))
    End Sub

    ''' <summary>Une instruction sur la base serveur, en sa, ses valeurs en paramètres @p0, @p1...</summary>
    Public Sub Executer_Serveur(ByVal p_Sql As String, ByVal ParamArray p_Valeurs As Object())
        Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & Port & ";Initial Catalog=" & Base_Serveur & ";User ID=sa;Password=;Pooling=False"), l_Cmd As New SqlClient.SqlCommand(p_Sql, l_Cnx)
            For l_i As Integer = 0 To p_Valeurs.Length - 1
                l_Cmd.Parameters.AddWithValue("@p" & l_i, p_Valeurs(l_i))
            Next
            l_Cnx.Open()
            l_Cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function f_Creer_Base(ByVal p_Connexion As eConnexion) As String
        Assert.True(AppLayer.Connexion_Base_ERP(Ligne_Base("master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.CreateDataBase(p_Connexion), AppLayer.ErrorMsg)
        Dim l_Nom As String = AppLayer.Nom_BaseCree
        Assert.True(AppLayer.Connexion_Base_ERP(Ligne_Base(l_Nom), True, False), AppLayer.ErrorMsg)
        AppLayer.CreateDataBaseWriteRegistry()
        Return l_Nom
    End Function

    ''' <summary>Une fenêtre d'administration du serveur ouverte depuis la base cliente (bouton de frmMainAdmin).</summary>
    Public Function Fenetre_Distante() As AdminReflexClient.frmAdminServeur
        Assert.True(AppLayer.Connexion_Base_ERP(Ligne_Base(Base_Cliente), False, False), AppLayer.ErrorMsg)
        Dim l_Fenetre As New AdminReflexClient.frmAdminServeur
        l_Fenetre.NomBase_Client = Base_Cliente
        Assert.Empty(Boites(Sub() Assert.True(l_Fenetre.Formulaire_Configurer(Bag, False))))
        l_Fenetre.Show()
        Return l_Fenetre
    End Function

    ''' <summary>
    ''' La fenêtre d'administration du serveur local (onglet serveur de frmMainAdmin), sur la base
    ''' serveur p_Base de l'instance du poste.
    ''' </summary>
    Public Function Fenetre_Locale(ByVal p_Base As String) As AdminReflexClient.frmAdminServeur
        Dim l_Fenetre As New AdminReflexClient.frmAdminServeur
        l_Fenetre.Host_ServeurLocal = My.Computer.Name
        l_Fenetre.NomBase_ServeurLocal = p_Base
        Assert.Empty(Boites(Sub() Assert.True(l_Fenetre.Formulaire_Configurer(Bag, True))))
        l_Fenetre.Show()
        Return l_Fenetre
    End Function

    ''' <summary>Contrôle de la fenêtre par son nom.</summary>
    Public Shared Function Ctl(Of T As Control)(ByVal p_Fenetre As Form, ByVal p_Nom As String) As T
        Return CType(p_Fenetre.Controls.Find(p_Nom, True).Single(), T)
    End Function

    ''' <summary>
    ''' Fait p_Action en fermant toute boîte modale qu'elle ouvre, par une minuterie du fil courant
    ''' que la boucle de la boîte fait tourner : rien n'attend de clic. Rend le texte des boîtes
    ''' (une boîte qui reste ouverte est comptée à chaque tour). p_Oui : une boîte qui demande
    ''' Oui ou Non reçoit Oui (cliqué hors de la minuterie).
    ''' </summary>
    Public Shared Function Boites(ByVal p_Action As Action, Optional ByVal p_Oui As Boolean = False) As List(Of String)
        Dim l_Boites As New List(Of String)
        Dim l_Fermees As New List(Of Form)
        Using l_Minuterie As New Timer With {.Interval = 300}
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                                 Dim l_Texte As Reflection.FieldInfo = l_Form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                 l_Boites.Add(l_Form.Text & " : " & If(l_Texte Is Nothing, "", CStr(l_Texte.GetValue(l_Form))))
                                                 Dim l_Oui As Button = l_Form.Controls.OfType(Of Button).FirstOrDefault(Function(b) p_Oui AndAlso b.Text.Replace("&", "") = "Yes")
                                                 ' Une boîte qui refuse de se fermer (FormClosing) est détruite au tour suivant
                                                 If l_Oui IsNot Nothing AndAlso Not l_Fermees.Contains(l_Form) Then
                                                     l_Fermees.Add(l_Form)
                                                     l_Form.BeginInvoke(Sub() l_Oui.PerformClick())
                                                 ElseIf l_Fermees.Contains(l_Form) Then
                                                     l_Form.Dispose()
                                                 Else
                                                     l_Fermees.Add(l_Form)
                                                     l_Form.Close()
                                                 End If
                                             Next
                                         End Sub
            l_Minuterie.Start()
            Try
                p_Action()
            Catch ex As Exception When l_Boites.Count > 0
                Throw New Exception(String.Join(vbLf, l_Boites), ex)
            End Try
        End Using
        Return l_Boites
    End Function

    ''' <summary>La ligne de base par laquelle l'administrateur (sa) ouvre une base.</summary>
    Public Function Ligne_Base(ByVal p_Base As String) As dsBase0.crmx_baseRow
        Return Serveur.Ligne_Base(p_Base)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If AppLayer IsNot Nothing Then AppLayer.Terminer()
        If _Instance_Avant IsNot Nothing AndAlso _Instance_Avant = "" Then
            _Registre.Delete("", CleWinReg_SQLServer_Instance)
        ElseIf _Instance_Avant IsNot Nothing Then
            _Registre.Write("", CleWinReg_SQLServer_Instance, _Instance_Avant)
        End If
        Serveur.Dispose()
    End Sub

End Class

<CollectionDefinition("Serveur")>
Public Class ServeurCollection
    Implements ICollectionFixture(Of ServeurFixture)
End Class
