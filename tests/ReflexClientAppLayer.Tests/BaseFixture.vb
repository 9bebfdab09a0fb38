''' <summary>
''' Une base cliente créée par la couche applicative sur le remplaçant de SQL Server
''' (tests/Commun/claServeurSqlTest.vb), comme l'administration la crée,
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
    Public ReadOnly Serveur As New claServeurSqlTest

    Public Sub New()
        Try
            f_Creer_Base()
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    Private Sub f_Creer_Base()
        Bag.GlobalInfo = New claGlobalInfo
        Bag.UserProfile = New claUserProfile
        Bag.UserProfile.Id_Env = 1
        Bag.UserProfile.Id_User = 1
        AppLayer = New ClaAppLayer(Bag)

        Assert.True(AppLayer.Connexion_Base_ERP(Serveur.Ligne_Base("master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.CreateDataBase(eConnexion.cnxCliente), AppLayer.ErrorMsg)
        Assert.True(AppLayer.Connexion_Base_ERP(Serveur.Ligne_Base(AppLayer.Nom_BaseCree), True, False), AppLayer.ErrorMsg)
        AppLayer.CreateDataBaseWriteRegistry()
        AppLayer.SauvegarderIDBase(1)

        ' Les listes de paramètres et les fiches « zéro » que la synchronisation apporte à une
        ' base cliente, saisies ici par les listes génériques de l'administration.
        claListeTest.Ajouter_Ligne("crmp_env", 1)
        claListeTest.Ajouter_Ligne("crmp_pays", "FR")
        claListeTest.Ajouter_Ligne("crmp_naf_division", "")
        claListeTest.Ajouter_Ligne("crmp_region_fr", "0")
        claListeTest.Ajouter_Ligne("crmp_departem_fr", "0")
        For Each l_Table As String In ("crmp_ambiance crmp_categorie crmp_equipecom crmp_commercial crmp_dern_etat crmp_forme_juridi " & _
                                      "crmp_nationalite crmd_groupe crmp_naf crmp_origine crmp_score crmp_sect_activite crmp_sect_geo " & _
                                      "crmp_suivi_affaire crmp_echeance crmp_mode_reglem crmp_validite crmd_societe crmp_civilite crmp_type_etablis " & _
                                      "crmd_etablissement crmp_service " & _
                                      "crmp_titre crmd_contact crmp_etape_vente crmp_motif_cloture crmp_scenario_vent crmp_fam_opport crmd_projet crmd_opport_info " & _
                                      "crmp_type_action crmp_profil crmp_user").Split(" "c)
            claListeTest.Ajouter_Ligne(l_Table, 0)
        Next
        claListeTest.Ajouter_Ligne("crmp_user", 1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If AppLayer IsNot Nothing Then AppLayer.Terminer()
        Serveur.Dispose()
    End Sub

End Class

<CollectionDefinition("Base")>
Public Class BaseCollection
    Implements ICollectionFixture(Of BaseFixture)
End Class
