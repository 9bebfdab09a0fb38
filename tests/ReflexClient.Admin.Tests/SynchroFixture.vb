Imports System.IO

''' <summary>
''' Une base serveur et une base cliente déclarée auprès d'elle, sur le remplaçant de SQL Server
''' (tests/Commun/claServeurSqlTest.vb), comme AdminReflexClient les crée et déclare, avec
''' leurs listes de paramètres « zéro ». Les messages vont au journal (mode batch).
''' </summary>
Public Class SynchroFixture
    Implements IDisposable

    Public ReadOnly Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
    Public ReadOnly AppLayer As ClaAppLayer
    Public ReadOnly Base_Serveur, Base_Cliente As String
    Private ReadOnly _Serveur As New claServeurSqlTest

    Public Sub New()
        Try
            Bag.GlobalInfo = New claGlobalInfo With {.ModeBatch = True}
            Bag.Batch = New claBatch
            Bag.Batch.Journal = New claJournal(Path.Combine(_Serveur.Dossier, "journal.log"))
            Bag.UserProfile = New claUserProfile With {.Id_Env = 1, .Id_User = 1}
            AppLayer = New ClaAppLayer(Bag)
            Assert.True(AppLayer.Connexion_Base_ERP(_Serveur.Ligne_Base("master"), True, False), AppLayer.ErrorMsg)
            ' Le login de l'application, au mot de passe que le programme présente (celui que
            ' Create_UserReflexClient pose est une autre chaîne masquée)
            Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & _Serveur.Port & ";User ID=sa;Password=")
                l_Cnx.Open()
                Call New SqlClient.SqlCommand("EXEC sp_addlogin 'reflexclient', '" & ctPasswordCRM & "'; EXEC sp_addsrvrolemember 'reflexclient', 'sysadmin'", l_Cnx).ExecuteNonQuery()
            End Using
            Base_Serveur = f_Creer_Base(eConnexion.cnxServeur)
            ' Le verrou de la déclaration porte l'id_base -1 du poste pas encore déclaré, que la clé
            ' étrangère de crmx_lock demande dans crmx_base : rien ne l'y crée (voir le rapport).
            Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & _Serveur.Port & ";Initial Catalog=" & Base_Serveur & ";User ID=sa;Password=")
                l_Cnx.Open()
                Call New SqlClient.SqlCommand("INSERT INTO crmx_base (id_base, nom_base, nom_machine, nom_proprietaire, actif, sync_a_distance, id_session_sync, type_client, type_moteur) VALUES (-1, '', '', '', 0, 0, 0, '', '')", l_Cnx).ExecuteNonQuery()
            End Using
            Base_Cliente = Declarer_Poste()
        Catch
            _Serveur.Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>Une base cliente de plus, déclarée auprès du serveur ; elle reste ouverte.</summary>
    Public Function Declarer_Poste() As String
        Dim l_Base As String = f_Creer_Base(eConnexion.cnxCliente)
        AppLayer.SauvegarderInfoBase("127.0.0.1," & _Serveur.Port, Base_Serveur, "essais", False, "essais", False)
        Dim l_Synchro As New claAppSynchro(Bag, True)
        Assert.True(l_Synchro.Debute_DeclarationBaseCliente(), l_Synchro.CompteRendu_Session)
        Assert.True(l_Synchro.Effectue_DeclarationBaseCliente(l_Base, "poste", "essais", True))
        AppLayer.SauvegarderIDBase(l_Synchro.ID_Base_Attribue)
        l_Synchro.Termine_DeclarationBaseCliente()
        Return l_Base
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

    Private Function f_Creer_Base(ByVal p_Connexion As eConnexion) As String
        Assert.True(AppLayer.Connexion_Base_ERP(_Serveur.Ligne_Base("master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.CreateDataBase(p_Connexion), AppLayer.ErrorMsg)
        Dim l_Nom As String = AppLayer.Nom_BaseCree
        Assert.True(AppLayer.Connexion_Base_ERP(_Serveur.Ligne_Base(l_Nom), True, False), AppLayer.ErrorMsg)
        AppLayer.CreateDataBaseWriteRegistry()
        ' Les listes de paramètres et fiches « zéro » des deux bases, saisies par les listes
        ' génériques de l'administration
        claListeTest.Ajouter_Ligne("crmp_env", 1)
        claListeTest.Ajouter_Ligne("crmp_pays", "FR")
        claListeTest.Ajouter_Ligne("crmp_naf_division", "")
        claListeTest.Ajouter_Ligne("crmp_region_fr", "0")
        claListeTest.Ajouter_Ligne("crmp_departem_fr", "0")
        For Each l_Table As String In ("crmp_ambiance crmp_categorie crmp_equipecom crmp_commercial crmp_dern_etat crmp_forme_juridi " & _
                                      "crmp_nationalite crmd_groupe crmp_naf crmp_origine crmp_score crmp_sect_activite crmp_sect_geo " & _
                                      "crmp_suivi_affaire crmp_echeance crmp_mode_reglem crmp_validite crmd_societe crmp_civilite crmp_type_etablis " & _
                                      "crmd_etablissement crmp_service crmp_titre crmd_contact crmp_profil crmp_meta_list crmp_categorie_mem crmp_user " & _
                                      "crmp_etape_vente crmp_motif_cloture crmp_scenario_vent crmp_fam_opport crmd_projet").Split(" "c)
            claListeTest.Ajouter_Ligne(l_Table, 0)
        Next
        claListeTest.Ajouter_Ligne("crmp_user", 1)
        Return l_Nom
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
