Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Une base cliente créée par la couche applicative sur le remplaçant de SQL Server
''' (stubs/SqlServer, lancé ici sur un port libre de 127.0.0.1), comme l'administration la crée,
''' puis ouverte par sa ligne de base comme le programme ouvre une base.
''' </summary>
Public Class BaseFixture
    Implements IDisposable

    ''' <summary>
    ''' Sac construit sans son constructeur : celui-ci crée le gestionnaire de licence, dont les
    ''' clés masquées font afficher un message. La couche applicative n'en lit que le profil.
    ''' </summary>
    Public ReadOnly Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
    Public AppLayer As ClaAppLayer
    Private ReadOnly _Serveur As Process
    Private ReadOnly _Dossier As String = Path.Combine(Path.GetTempPath(), "appLayerTests_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Dim l_Port As Integer = f_Port_Libre()
        _Serveur = Process.Start(New ProcessStartInfo("dotnet", """" & f_StandIn() & """ " & l_Port & " """ & _Dossier & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        _Serveur.StandardOutput.ReadLine() ' « listening » : le serveur accepte les connexions
        Try
            f_Creer_Base(l_Port)
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Private Sub f_Creer_Base(ByVal l_Port As Integer)
        Bag.GlobalInfo = New claGlobalInfo
        Bag.UserProfile = New claUserProfile
        Bag.UserProfile.Id_Env = 1
        Bag.UserProfile.Id_User = 1
        AppLayer = New ClaAppLayer(Bag)

        Assert.True(AppLayer.Connexion_Base_ERP(f_Ligne_Base(l_Port, "master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.CreateDataBase(eConnexion.cnxCliente), AppLayer.ErrorMsg)
        Assert.True(AppLayer.Connexion_Base_ERP(f_Ligne_Base(l_Port, AppLayer.Nom_BaseCree), True, False), AppLayer.ErrorMsg)
        AppLayer.CreateDataBaseWriteRegistry()
        AppLayer.SauvegarderIDBase(1)

        ' Les listes de paramètres et les fiches « zéro » que la synchronisation apporte à une
        ' base cliente, saisies ici par les listes génériques de l'administration.
        f_Ligne("crmp_env", 1)
        f_Ligne("crmp_pays", "FR")
        f_Ligne("crmp_naf_division", "")
        f_Ligne("crmp_region_fr", "0")
        f_Ligne("crmp_departem_fr", "0")
        For Each l_Table As String In ("crmp_ambiance crmp_categorie crmp_equipecom crmp_commercial crmp_dern_etat crmp_forme_juridi " & _
                                      "crmp_nationalite crmd_groupe crmp_naf crmp_origine crmp_score crmp_sect_activite crmp_sect_geo " & _
                                      "crmp_suivi_affaire crmp_echeance crmp_mode_reglem crmp_validite crmd_societe crmp_civilite crmp_type_etablis " & _
                                      "crmd_etablissement crmp_service " & _
                                      "crmp_titre crmd_contact crmp_etape_vente crmp_motif_cloture crmp_scenario_vent crmp_fam_opport crmd_projet crmd_opport_info " & _
                                      "crmp_type_action crmp_profil crmp_user").Split(" "c)
            f_Ligne(l_Table, 0)
        Next
        f_Ligne("crmp_user", 1)
    End Sub

    Private Sub f_Ligne(ByVal p_Table As String, ByVal p_Cle As Object)
        Dim l_App As New claAppGenerique(1, 1)
        Dim l_AvecEnv As Boolean
        Dim l_Cle As String = claTables.Get_PrimaryKeyTable(p_Table, l_AvecEnv)
        Dim ds As New DataSet
        ds.Tables.Add(p_Table)
        l_App.Fill_Liste_Generique_Triee(ds, l_Cle)
        Dim l_Row As DataRow = l_App.Add_Row_Liste_Generique(ds, CInt(Val(p_Cle)))
        For Each l_Col As DataColumn In ds.Tables(0).Columns
            If l_Col.ColumnName = "id_env" Then l_Row(l_Col) = 1
            If l_Col.ColumnName = "cod_pays" Then l_Row(l_Col) = "FR"
            If l_Col.ColumnName.StartsWith("code_") Then l_Row(l_Col) = "0"
        Next
        l_Row(l_Cle) = p_Cle
        Assert.True(l_App.Update_Liste_Generique(ds), p_Table)
    End Sub

    Private Shared Function f_Ligne_Base(ByVal p_Port As Integer, ByVal p_Base As String) As dsBase0.crmx_baseRow
        Dim l_Row As dsBase0.crmx_baseRow = New dsBase0().crmx_base.Newcrmx_baseRow
        l_Row.type_moteur = "sql"
        l_Row.datasourcename = "127.0.0.1," & p_Port
        l_Row.databasename = p_Base
        l_Row.login = "sa"
        l_Row.password = ""
        Return l_Row
    End Function

    Private Shared Function f_Port_Libre() As Integer
        Dim l_Ecoute As New TcpListener(IPAddress.Loopback, 0)
        l_Ecoute.Start()
        Dim l_Port As Integer = CType(l_Ecoute.LocalEndpoint, IPEndPoint).Port
        l_Ecoute.Stop()
        Return l_Port
    End Function

    ''' <summary>SqlServerStandIn.dll construit sous stubs/SqlServer, en remontant depuis les tests.</summary>
    Private Shared Function f_StandIn() As String
        Dim l_Dossier As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While l_Dossier IsNot Nothing AndAlso Not Directory.Exists(Path.Combine(l_Dossier.FullName, "stubs", "SqlServer"))
            l_Dossier = l_Dossier.Parent
        End While
        Return Directory.GetFiles(Path.Combine(l_Dossier.FullName, "stubs", "SqlServer", "bin"), "SqlServerStandIn.dll", SearchOption.AllDirectories)(0)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If AppLayer IsNot Nothing Then AppLayer.Terminer()
        If Not _Serveur.HasExited Then _Serveur.Kill()
        _Serveur.WaitForExit()
        Try
            Directory.Delete(_Dossier, True)
        Catch
        End Try
    End Sub

End Class

<CollectionDefinition("Base")>
Public Class BaseCollection
    Implements ICollectionFixture(Of BaseFixture)
End Class
