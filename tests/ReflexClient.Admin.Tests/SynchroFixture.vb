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
            Base_Cliente = f_Creer_Base(eConnexion.cnxCliente)

            AppLayer.SauvegarderInfoBase("127.0.0.1," & _Serveur.Port, Base_Serveur, "essais", False, "essais", False)
            ' Le verrou de la déclaration porte l'id_base -1 du poste pas encore déclaré, que la clé
            ' étrangère de crmx_lock demande dans crmx_base : rien ne l'y crée (voir le rapport).
            Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & _Serveur.Port & ";Initial Catalog=" & Base_Serveur & ";User ID=sa;Password=")
                l_Cnx.Open()
                Call New SqlClient.SqlCommand("INSERT INTO crmx_base (id_base, nom_base, nom_machine, nom_proprietaire, actif, sync_a_distance, id_session_sync, type_client, type_moteur) VALUES (-1, '', '', '', 0, 0, 0, '', '')", l_Cnx).ExecuteNonQuery()
            End Using
            Dim l_Synchro As New claAppSynchro(Bag, True)
            Assert.True(l_Synchro.Debute_DeclarationBaseCliente(), l_Synchro.CompteRendu_Session)
            Assert.True(l_Synchro.Effectue_DeclarationBaseCliente(Base_Cliente, "poste", "essais", True))
            AppLayer.SauvegarderIDBase(l_Synchro.ID_Base_Attribue)
            l_Synchro.Termine_DeclarationBaseCliente()
        Catch
            _Serveur.Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>Synchronisation du poste comme frmMain la lance ; rend le nombre de fiches envoyées.</summary>
    Public Function Synchroniser() As Integer
        Dim l_Synchro As New claAppSynchro(Bag, True)
        Assert.True(l_Synchro.Debute_Synchro_Client_Serveur(), l_Synchro.CompteRendu_Session)
        Try
            Assert.True(l_Synchro.Effectue_Session_Synchro_Client_Serveur(), l_Synchro.CompteRendu_Session)
        Finally
            l_Synchro.Termine_Synchro_Client_Serveur(False)
        End Try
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
                                      "crmd_etablissement crmp_service crmp_titre crmd_contact crmp_profil crmp_meta_list").Split(" "c)
            claListeTest.Ajouter_Ligne(l_Table, 0)
        Next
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
