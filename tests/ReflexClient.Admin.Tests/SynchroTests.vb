''' <summary>
''' L'administration des users que frmAdminUser mène sur le serveur (session, saisie locale, envoi
''' au serveur), puis la synchronisation du poste que frmMain lance et son choix des lignes.
''' </summary>
<Collection("Synchro")>
Public Class SynchroTests

    Private ReadOnly F As SynchroFixture

    Public Sub New(ByVal p_Fixture As SynchroFixture)
        F = p_Fixture
    End Sub

    ''' <summary>
    ''' La fenêtre des users ouvre la session sur le serveur ; le user saisi (comme
    ''' frmAdminUserSaisie) paraît dans sa liste et part au serveur quand elle se ferme. Une boîte
    ''' modale est fermée au bout d'une seconde : le test échoue au lieu d'attendre.
    ''' </summary>
    <Fact>
    Public Sub User_Cree_Dans_La_Fenetre_Va_Au_Serveur_Et_Revient_Par_La_Synchro()
        Dim l_Global As Type = GetType(ReflexClient.frmAdminUser).Assembly.GetType("ReflexClient.Global")
        l_Global.GetField("g_AppLayer").SetValue(Nothing, F.AppLayer)
        l_Global.GetField("g_WinUser").SetValue(Nothing, New ReflexClient.claWinUser(F.Bag))
        Dim l_App As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        Using l_Minuterie As New Windows.Forms.Timer With {.Interval = 1000}, l_Fenetre As New ReflexClient.frmAdminUser
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList
                                                 If l_Form.Modal Then l_Form.Close()
                                             Next
                                         End Sub
            l_Minuterie.Start()
            Assert.True(l_Fenetre.Formulaire_Configurer(F.Bag))
            l_Fenetre.Show()
            l_App.New_Detail_User(ds)
            ds.crmp_user(0).login = "lbernard"
            ds.crmp_user(0).id_env = 1
            ds.crmp_user(0).nom = "Bernard"
            Assert.True(l_App.Add_Detail_User(ds), l_App.ErrorMsg)
            Assert.True(l_Fenetre.User_ChargerListe())
            Assert.Contains("lbernard", l_Fenetre.dv_ListeUser.Cast(Of DataRowView).Select(Function(r) CStr(r("login"))))
            l_Fenetre.Close()
        End Using

        ' Hors administration, le poste n'est pas la référence : la synchronisation lui rend le
        ' user du serveur
        Assert.True(l_App.Fill_Detail_User(ds, "lbernard"))
        ds.crmp_user(0).nom = "Modifié sur le poste"
        Assert.True(l_App.Update_Detail_user(ds), l_App.ErrorMsg)
        F.Synchroniser()
        Assert.True(l_App.Fill_Detail_User(ds, "lbernard"))
        Assert.Equal("Bernard", ds.crmp_user(0).nom)
    End Sub

    ''' <summary>
    ''' Un profil créé dans l'administration des profils (claAppProfil, comme frmAdminProfilSaisie)
    ''' part au serveur à la fin de la session ; la synchronisation le rend au poste.
    ''' </summary>
    <Fact>
    Public Sub Profil_Cree_Va_Au_Serveur()
        Dim l_Synchro As New claAppSynchro(F.Bag, True)
        Assert.True(l_Synchro.Debute_Administration_Profils(), l_Synchro.CompteRendu_Session)
        Dim l_App As New claAppProfil
        Dim ds As New dsProfil1
        l_App.New_Profil(ds)
        ds.crmp_profil(0).lib_profil = "Commerciaux terrain"
        Assert.True(l_App.Add_Detail_Profil(ds), l_App.ErrorMsg)
        l_Synchro.Termine_Administration_Profils()

        Dim l_Id As Integer = ds.crmp_profil(0).id_profil
        Assert.True(l_App.Fill_Detail_Profil(ds, l_Id))
        ds.crmp_profil(0).lib_profil = "Renommé sur le poste"
        Assert.True(l_App.Update_Detail_Profil(ds), l_App.ErrorMsg)
        F.Synchroniser()
        Assert.True(l_App.Fill_Detail_Profil(ds, l_Id))
        Assert.Equal("Commerciaux terrain", ds.crmp_profil(0).lib_profil)
    End Sub

    ''' <summary>
    ''' Une société créée sur le poste part au serveur à la synchronisation suivante, une seule
    ''' fois : ses lignes crms_modif sont consommées.
    ''' </summary>
    <Fact>
    Public Sub Societe_Creee_Part_Une_Seule_Fois()
        Dim l_App As New claAppSociete(F.Bag)
        Dim ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = "Scierie Roux"
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)

        Assert.Equal(1, F.Synchroniser())
        Assert.Equal(0, F.Synchroniser())
    End Sub

    ''' <summary>
    ''' Une note à deux pièces jointes sur une société, et une opportunité avec un produit et un
    ''' partenaire (sur les listes que l'administration des paramètres envoie au serveur), partent au
    ''' serveur par la synchronisation du poste ; un second poste les reçoit par la sienne, pièces
    ''' jointes aux mêmes octets.
    ''' </summary>
    <Fact>
    Public Sub Note_Pieces_Jointes_Et_Opportunite_Vont_D_Un_Poste_A_L_Autre()
        Dim l_Param As New claAppSynchro(F.Bag, True)
        Assert.True(l_Param.Debute_Administration_Parametres(), l_Param.CompteRendu_Session)
        For Each l_Table As String In {"crmp_scenario_vent", "crmp_etape_vente", "crmp_produit_serv", "crmp_niv_interet"}
            claListeTest.Ajouter_Ligne(l_Table, 1)
        Next
        claListeTest.Ajouter_Ligne("crmp_scenario_det", 1, Sub(r, c) If c.ColumnName = "id_scenario_vente" OrElse c.ColumnName = "id_etape_vente" Then r(c) = 1)
        l_Param.Termine_Administration_Parametres(True)
        ' Le second poste, initialisé avant les fiches : il ne les a que par sa synchronisation
        Dim l_Poste As String = F.Declarer_Poste()
        F.Ouvrir(F.Base_Cliente)
        Dim l_Societe As New claAppSociete(F.Bag), dsS As New dsSociete0, dsMeta As New dsMetaData0
        Dim l_Ids As New List(Of Integer)
        For Each l_Nom As String In {"Tonnellerie Morel", "Cuves Henry"}
            l_Societe.New_Detail_Societe(dsS, dsMeta)
            dsS.crmd_societe(0).lib_societe = l_Nom
            Assert.True(l_Societe.Add_Detail_Societe(dsS, dsMeta), l_Societe.ErrorMsg)
            l_Ids.Add(dsS.crmd_societe(0).id_societe)
        Next
        Dim l_Memo As New claAppMemo(F.Bag, eSchemaTable.crmd_societe), ds As New dsMemo0
        l_Memo.New_Detail_Memo(ds, l_Ids(0))
        ds.crmd_memo(0).memo = "Tarifs et plan"
        Assert.True(l_Memo.Add_Detail_Memo(ds), l_Memo.ErrorMsg)
        Dim l_Pieces As New Dictionary(Of String, Byte()) From {{"tarifs.txt", Text.Encoding.UTF8.GetBytes("Fût de 225 l : 640 €")}, {"plan.bin", Enumerable.Range(0, 3000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray}}
        For Each l_Piece In l_Pieces
            Assert.True(l_Memo.Add_PJ_Buffer(ds, l_Piece.Key, l_Piece.Value), l_Memo.ErrorMsg)
        Next
        Dim l_Opport As New claAppOpport(F.Bag), dsO As New dsOpport0
        l_Opport.New_Detail_Opport(dsO)
        dsO.crmd_opport_info(0).objet = "Cuves"
        dsO.crmd_opport_info(0).id_societe = l_Ids(0)
        dsO.crmd_opport_info(0).id_scenario_vente = 1
        Assert.True(l_Opport.Add_Detail_Opport(dsO), l_Opport.ErrorMsg)
        Dim l_Id As Integer = dsO.crmd_opport_info(0).id_opport
        Dim dsProd As New dsOpportProd0, dsPart As New dsOpportPart0
        Call New claAppOpportProd(1, 1).New_Detail_opport_prod(dsProd, l_Id)
        dsProd.crmd_opport_prod(0).id_produit_serv = 1
        dsProd.crmd_opport_prod(0).id_niv_interet = 1
        Assert.True(New claAppOpportProd(1, 1).Add_Detail_opport_prod(dsProd))
        Call New claAppOpportPart(1, 1).New_Detail_Opport_Part(dsPart, l_Id)
        dsPart.crmd_opport_part(0).id_societe = l_Ids(1)
        Assert.True(New claAppOpportPart(1, 1).Add_Detail_Opport_Part(dsPart))
        F.Synchroniser(True)

        F.Ouvrir(l_Poste)
        Try
            F.Synchroniser(True)
            l_Memo = New claAppMemo(F.Bag, eSchemaTable.crmd_societe)
            l_Memo.Fill_Detail_Memo(ds, ds.crmd_memo(0).id_memo)
            Assert.Equal("Tarifs et plan", ds.crmd_memo(0).memo)
            Dim dsPJ As New dsDocHeader1
            l_Memo.Fill_Liste_PJ(dsPJ, ds.crmd_memo(0).id_memo)
            Assert.Equal(2, dsPJ.crmd_doc_header.Count)
            For Each l_Row As dsDocHeader1.crmd_doc_headerRow In dsPJ.crmd_doc_header
                Dim l_Copie As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
                Assert.True(l_Memo.Extract_PJ(l_Row.id_doc, l_Copie, True), l_Memo.ErrorMsg)
                Assert.Equal(l_Pieces(l_Row.nom_fichier & "." & l_Row.extension_doc), IO.File.ReadAllBytes(l_Copie))
                IO.File.Delete(l_Copie)
            Next
            Dim dsProds As New dsOpportProd1, dsParts As New dsOpportPart1
            Call New claAppOpportProd(1, 1).Fill_Liste_opport_prod(dsProds, l_Id)
            Call New claAppOpportPart(1, 1).Fill_Liste_Opport_Part(dsParts, l_Id)
            Assert.Equal(dsProd.crmd_opport_prod(0).id_opport_prod, dsProds.crmd_opport_prod(0).id_opport_prod)
            Assert.Equal(l_Ids(1), dsParts.crmd_opport_part(0).id_societe)
        Finally
            F.Ouvrir(F.Base_Cliente)
        End Try
    End Sub

End Class
