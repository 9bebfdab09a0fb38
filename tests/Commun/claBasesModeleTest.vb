Imports System.IO

''' <summary>
''' Une base serveur sur le remplaçant de SQL Server (claServeurSqlTest), créée et initialisée par
''' le modèle livré (DataInitServer\Defaut), puis des bases clientes déclarées auprès d'elle et
''' initialisées depuis elle, comme AdminReflexClient les crée : leurs lignes « zéro » sont celles
''' du modèle. Les messages de la déclaration et de l'initialisation vont au journal.
''' </summary>
Public Class claBasesModeleTest

    Public ReadOnly Base_Serveur As String
    Private ReadOnly _Bag As claBag
    Private ReadOnly _AppLayer As ClaAppLayer
    Private ReadOnly _Serveur As claServeurSqlTest

    ''' <summary>La base serveur, initialisée par le modèle ; elle reste ouverte.</summary>
    Public Sub New(ByVal p_Bag As claBag, ByVal p_AppLayer As ClaAppLayer, ByVal p_Serveur As claServeurSqlTest)
        _Bag = p_Bag
        _AppLayer = p_AppLayer
        _Serveur = p_Serveur
        _Bag.Batch = New claBatch
        _Bag.Batch.Journal = New claJournal(Path.Combine(_Serveur.Dossier, "journal.log"))
        ' Le login reflexclient de l'application, comme l'administration le crée
        Assert.True(_AppLayer.Connexion_Base_ERP(_Serveur.Ligne_Base("master"), True, False), _AppLayer.ErrorMsg)
        Assert.True(_AppLayer.Create_UserReflexClient, _AppLayer.ErrorMsg)
        Base_Serveur = f_Creer_Base(eConnexion.cnxServeur)
        ' Les modèles (DataInitServer, que la construction des tests copie à côté d'eux) posés à côté
        ' de l'hôte des tests, que le programme prend pour son dossier de démarrage, puis retirés
        Dim l_Modeles As String = Path.Combine(Windows.Forms.Application.StartupPath, "DataInitServer")
        Dim l_Poses As Boolean = Not Directory.Exists(l_Modeles)
        FileIO.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DataInitServer"), l_Modeles, True)
        Try
            Assert.True(_AppLayer.InitDataTablesServer("\DataInitServer", "Defaut", True), _AppLayer.ErrorMsg)
        Finally
            If l_Poses Then Directory.Delete(l_Modeles, True)
        End Try
    End Sub

    ''' <summary>
    ''' Une base cliente déclarée auprès du serveur et initialisée depuis lui, comme
    ''' frmMainAdmin.InitialiserBaseLocale l'initialise ; elle reste ouverte.
    ''' </summary>
    Public Function Declarer_Poste() As String
        Dim l_Base As String = f_Creer_Base(eConnexion.cnxCliente)
        Dim l_Batch As Boolean = _Bag.GlobalInfo.ModeBatch
        _Bag.GlobalInfo.ModeBatch = True ' les boîtes de la déclaration (« réalisée avec succès ») vont au journal
        Try
            _AppLayer.SauvegarderInfoBase("127.0.0.1," & _Serveur.Port, Base_Serveur, "essais", False, "essais", False)
            Dim l_Synchro As New claAppSynchro(_Bag, True)
            Assert.True(l_Synchro.Debute_DeclarationBaseCliente(), l_Synchro.CompteRendu_Session)
            Assert.True(l_Synchro.Effectue_DeclarationBaseCliente(l_Base, "poste", "essais", True))
            _AppLayer.SauvegarderIDBase(l_Synchro.ID_Base_Attribue)
            l_Synchro.Termine_DeclarationBaseCliente()
            l_Synchro = New claAppSynchro(_Bag, True)
            Assert.True(l_Synchro.Reconstruction_Complete_du_Client(False), l_Synchro.CompteRendu_Session)
        Finally
            _Bag.GlobalInfo.ModeBatch = l_Batch
        End Try
        Return l_Base
    End Function

    Private Function f_Creer_Base(ByVal p_Connexion As eConnexion) As String
        Assert.True(_AppLayer.Connexion_Base_ERP(_Serveur.Ligne_Base("master"), True, False), _AppLayer.ErrorMsg)
        Assert.True(_AppLayer.CreateDataBase(p_Connexion), _AppLayer.ErrorMsg)
        Dim l_Nom As String = _AppLayer.Nom_BaseCree
        Assert.True(_AppLayer.Connexion_Base_ERP(_Serveur.Ligne_Base(l_Nom), True, False), _AppLayer.ErrorMsg)
        _AppLayer.CreateDataBaseWriteRegistry()
        Return l_Nom
    End Function

End Class
