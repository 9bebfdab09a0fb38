''' <summary>
''' Une base cliente créée par la couche applicative sur le remplaçant de SQL Server
''' (tests/Commun/claServeurSqlTest.vb), déclarée et initialisée depuis une base serveur du
''' modèle livré comme l'administration les crée (tests/Commun/claBasesModeleTest.vb), puis
''' ouverte par sa ligne de base comme le programme ouvre une base.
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

        Dim l_Bases As New claBasesModeleTest(Bag, AppLayer, Serveur)
        claListeTest.Ajouter_Ligne("crmp_user", 1)
        l_Bases.Declarer_Poste()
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
