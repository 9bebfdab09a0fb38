''' <summary>
''' Une base serveur et une base cliente déclarée auprès d'elle, sur le remplaçant de SQL Server
''' (tests/Commun/claServeurSqlTest.vb), comme AdminReflexClient les crée, initialise et déclare
''' (tests/Commun/claBasesModeleTest.vb). Les messages vont au journal (mode batch).
''' </summary>
Public Class SynchroFixture
    Implements IDisposable

    Public ReadOnly Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
    Public ReadOnly AppLayer As ClaAppLayer
    Public ReadOnly Base_Serveur, Base_Cliente As String
    Private ReadOnly _Serveur As New claServeurSqlTest
    Private ReadOnly _Bases As claBasesModeleTest

    Public Sub New()
        Try
            Bag.GlobalInfo = New claGlobalInfo With {.ModeBatch = True}
            Bag.UserProfile = New claUserProfile With {.Id_Env = 1, .Id_User = 1}
            AppLayer = New ClaAppLayer(Bag)
            _Bases = New claBasesModeleTest(Bag, AppLayer, _Serveur)
            Base_Serveur = _Bases.Base_Serveur
            claListeTest.Ajouter_Ligne("crmp_user", 1)
            Base_Cliente = Declarer_Poste()
        Catch
            _Serveur.Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>Une base cliente de plus, déclarée auprès du serveur et initialisée ; elle reste ouverte.</summary>
    Public Function Declarer_Poste() As String
        Return _Bases.Declarer_Poste()
    End Function

    ''' <summary>Une base du serveur ouverte comme le choix de la base au démarrage l'ouvre.</summary>
    Public Sub Ouvrir(ByVal p_Base As String)
        Assert.True(AppLayer.Connexion_Base_ERP(_Serveur.Ligne_Base(p_Base), False, False), AppLayer.ErrorMsg)
    End Sub

    ''' <summary>
    ''' Synchronisation du poste comme frmMain la lance ; rend le nombre de fiches envoyées. Avec
    ''' p_Documents, la passe des pièces jointes suit, sur les en-têtes que la session a vu créer
    ''' ou annuler (comme la synchronisation interactive).
    ''' </summary>
    Public Function Synchroniser(Optional ByVal p_Documents As Boolean = False) As Integer
        Dim l_Synchro As New claAppSynchro(Bag, True)
        Assert.True(l_Synchro.Debute_Synchro_Client_Serveur(), l_Synchro.CompteRendu_Session)
        Try
            Assert.True(l_Synchro.Effectue_Session_Synchro_Client_Serveur(), l_Synchro.CompteRendu_Session)
        Finally
            l_Synchro.Termine_Synchro_Client_Serveur(False)
        End Try
        If p_Documents Then
            Dim l_Documents As New claAppSynchro(Bag, True) With {.DocHeader_CreaClientDetectee = l_Synchro.DocHeader_CreaClientDetectee,
                .DocHeader_CreaServeurDetectee = l_Synchro.DocHeader_CreaServeurDetectee, .DocHeader_AnnuClientDetectee = l_Synchro.DocHeader_AnnuClientDetectee,
                .DocHeader_AnnuServeurDetectee = l_Synchro.DocHeader_AnnuServeurDetectee}
            Assert.True(l_Documents.Debute_Synchro_Client_Serveur(), l_Documents.CompteRendu_Session)
            Try
                Assert.True(l_Documents.Effectue_Session_Synchro_Documents(AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Level), l_Documents.CompteRendu_Session)
            Finally
                l_Documents.Termine_Synchro_Client_Serveur(False)
            End Try
        End If
        Return l_Synchro.Nb_enr_out
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        AppLayer.Terminer()
        Bag.Batch.Journal.Dispose()
        _Serveur.Dispose()
    End Sub

End Class

<CollectionDefinition("Synchro")>
Public Class SynchroCollection
    Implements ICollectionFixture(Of SynchroFixture)
End Class
