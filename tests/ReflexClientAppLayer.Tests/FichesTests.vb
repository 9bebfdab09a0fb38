''' <summary>
''' Créer, modifier et supprimer une société, un contact et une action par les classes
''' applicatives, sur la base du BaseFixture, puis les règles de gestion de ces fiches.
''' </summary>
<Collection("Base")>
Public Class FichesTests

    ''' <summary>
    ''' The fixture comes from the "Base" collection, so every test here, and every other test of
    ''' that collection, writes into one shared database. Records persist between tests, which is
    ''' why each test uses its own company label.
    ''' </summary>
    Private ReadOnly F As BaseFixture

    Public Sub New(ByVal p_Fixture As BaseFixture)
        F = p_Fixture
    End Sub

    ''' <summary>
    ''' Creates a company through the same New/Add pair the screens use. It returns the key read
    ''' back from the dataset row after the add. ErrorMsg is passed as the assertion message so that
    ''' a refusal shows its reason.
    ''' </summary>
    Private Function f_Creer_Societe(ByVal p_Lib As String) As Integer
        Dim l_App As New claAppSociete(F.Bag)
        Dim ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = p_Lib
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        Return ds.crmd_societe(0).id_societe
    End Function

    ''' <summary>
    ''' Same pattern for a contact, which must be attached to an existing company key.
    ''' </summary>
    Private Function f_Creer_Contact(ByVal p_Id_Societe As Integer, ByVal p_Nom As String) As Integer
        Dim l_App As New claAppContact(F.Bag)
        Dim ds As New dsContact0, dsMeta As New dsMetaData0
        l_App.New_Detail_Contact(ds, dsMeta)
        ds.crmd_contact(0).id_societe = p_Id_Societe
        ds.crmd_contact(0).nom = p_Nom
        Assert.True(l_App.Add_Detail_Contact(ds, dsMeta), l_App.ErrorMsg)
        Return ds.crmd_contact(0).id_contact
    End Function

    <Fact>
    Public Sub Societe_Creee_Modifiee_Puis_Supprimee()
        ' The same ds and dsMeta are refilled by key after each step, so each assertion checks
        ' what the database now returns rather than the edited row.
        Dim l_App As New claAppSociete(F.Bag)
        Dim ds As New dsSociete0, dsMeta As New dsMetaData0
        Dim l_Id As Integer = f_Creer_Societe("Tissages Durand")

        l_App.Fill_Detail_Societe(ds, dsMeta, l_Id)
        ds.crmd_societe(0).lib_societe = "Tissages Durand et Fils"
        Assert.True(l_App.Update_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        l_App.Fill_Detail_Societe(ds, dsMeta, l_Id)
        Assert.Equal("Tissages Durand et Fils", ds.crmd_societe(0).lib_societe)

        ' Removal is a soft delete: the record still loads afterwards, with annule set.
        Assert.True(l_App.Remove_Societe(l_Id), l_App.ErrorMsg)
        l_App.Fill_Detail_Societe(ds, dsMeta, l_Id)
        Assert.True(ds.crmd_societe(0).annule)
    End Sub

    <Fact>
    Public Sub Societe_Au_Nom_Deja_Pris_Est_Refusee()
        ' The first add with this label must succeed. The second New/Add with the identical label
        ' must fail and name the label in ErrorMsg.
        f_Creer_Societe("Meunerie Petit")
        Dim l_App As New claAppSociete(F.Bag)
        Dim ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = "Meunerie Petit"
        Assert.False(l_App.Add_Detail_Societe(ds, dsMeta))
        Assert.Contains("Meunerie Petit", l_App.ErrorMsg)
    End Sub

    ' Les clés d'un poste avancent de 1000 en 1000 : dès la 33e société, la clé passe 32767 et le journal
    ' (crms_modif.id_cle_table, un int) trace encore sa création et sa modification.
    <Fact>
    Public Sub Societe_De_Cle_Au_Dela_De_32767_Creee_Et_Modifiee()
        ' Mod 1000 keeps only this post's offset inside a block of 1000. For example, if the first
        ' key is 7001, the offset is 1, the row below is inserted at 40001, and the next add is
        ' then expected to get a key above 40000.
        Dim l_Base As Integer = f_Creer_Societe("Moulins Roux") Mod 1000
        ' The lambda fills only lib_societe; the helper supplies the other columns.
        claListeTest.Ajouter_Ligne("crmd_societe", 40000 + l_Base, Sub(r, c) If c.ColumnName = "lib_societe" Then r(c) = "Moulins Anciens")
        Dim l_Id As Integer = f_Creer_Societe("Moulins Neufs")
        Assert.True(l_Id > 40000)
        Dim l_App As New claAppSociete(F.Bag)
        Dim ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.Fill_Detail_Societe(ds, dsMeta, l_Id)
        ds.crmd_societe(0).lib_societe = "Moulins Neufs et Fils"
        ' The update at a key above 32767 must succeed as well, since the journal also records
        ' modifications.
        Assert.True(l_App.Update_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
    End Sub

    ' Une note de plus de 30 caractères sort entière dans la liste paramétrable des sociétés.
    <Fact>
    Public Sub Note_Longue_Entiere_Dans_La_Liste_Des_Societes()
        ' 48 characters, well past the 30 the comment above mentions.
        Dim l_Note As String = "Paiement par traite a soixante jours fin de mois"
        Dim l_App As New claAppSociete(F.Bag)
        Dim ds As New dsSociete0, dsMeta As New dsMetaData0, l_Liste As New DataSet
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = "Tuileries Blanc"
        ds.crmd_societe(0).memo_financier = l_Note
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        ' A single checked field row makes the configurable list return memo_financier as a column
        ' of l_Liste.
        Dim l_Champs As New dsListeConfig.dtListeChampDataTable
        Dim l_Champ As dsListeConfig.dtListeChampRow = l_Champs.NewdtListeChampRow
        l_Champ.FieldName = "memo_financier"
        l_Champ.Checked = True
        l_Champs.AdddtListeChampRow(l_Champ)
        l_App.ListeParam_Fill_Liste(l_Liste, l_Champs, eDemandeRequeteSQL.renvoyer_Enregistrements)
        ' Convert.ToString turns a DBNull note from other companies in the shared base into an
        ' empty string, so scanning every row cannot throw.
        Assert.Contains(l_Note, l_Liste.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r("memo_financier"))))
    End Sub

    <Fact>
    Public Sub Societe_Avec_Un_Contact_N_Est_Pas_Supprimee()
        ' One contact attached to the company is enough to block its removal. Only a non-empty
        ' ErrorMsg is checked, not its wording.
        Dim l_Id As Integer = f_Creer_Societe("Forges Martin")
        f_Creer_Contact(l_Id, "Martin")
        Dim l_App As New claAppSociete(F.Bag)
        Assert.False(l_App.Remove_Societe(l_Id))
        Assert.NotEqual("", l_App.ErrorMsg)
    End Sub

    <Fact>
    Public Sub Contact_Cree_Modifie_Puis_Supprime()
        Dim l_App As New claAppContact(F.Bag)
        Dim ds As New dsContact0, dsMeta As New dsMetaData0
        ' The company exists only to carry the contact.
        Dim l_Id As Integer = f_Creer_Contact(f_Creer_Societe("Verrerie Leroy"), "Leroy")

        l_App.Fill_Detail_Contact(ds, dsMeta, l_Id)
        ds.crmd_contact(0).prenom = "Anne"
        Assert.True(l_App.Update_Detail_Contact(ds, dsMeta), l_App.ErrorMsg)
        l_App.Fill_Detail_Contact(ds, dsMeta, l_Id)
        Assert.Equal("Anne", ds.crmd_contact(0).prenom)

        Assert.True(l_App.Remove_Contact(l_Id), l_App.ErrorMsg)
        l_App.Fill_Detail_Contact(ds, dsMeta, l_Id)
        Assert.True(ds.crmd_contact(0).annule)
    End Sub

    <Fact>
    Public Sub Action_Creee_Modifiee_Puis_Supprimee()
        Dim l_App As New claAppAction(F.Bag, eSchemaContexteAction.aucun)
        Dim ds As New dsAction0
        l_App.New_Detail_Action(ds)
        ds.crmd_action(0).id_societe = f_Creer_Societe("Papeterie Morel")
        ds.crmd_action(0).date_action = Today
        Assert.True(l_App.Add_Detail_Action(ds), l_App.ErrorMsg)
        Dim l_Id As Integer = ds.crmd_action(0).id_action

        l_App.Fill_Detail_Action(ds, l_Id)
        ' The assertions after the reload show that this change also fills date_cloture, which
        ' Update then stores.
        l_App.Change_Type_action(ds.crmd_action(0), eEtatAction.Effectué)
        Assert.True(l_App.Update_Detail_Action(ds), l_App.ErrorMsg)
        l_App.Fill_Detail_Action(ds, l_Id)
        Assert.Equal(CInt(eEtatAction.Effectué), CInt(ds.crmd_action(0).id_etat_action))
        Assert.False(ds.crmd_action(0).Isdate_clotureNull)

        Assert.True(l_App.Remove_Action(l_Id), l_App.ErrorMsg)
        l_App.Fill_Detail_Action(ds, l_Id)
        Assert.True(ds.crmd_action(0).annule)
    End Sub

    <Fact>
    Public Sub Action_Close_Sans_Date_De_Cloture_Est_Refusee()
        Dim l_App As New claAppAction(F.Bag, eSchemaContexteAction.aucun)
        Dim ds As New dsAction0
        l_App.New_Detail_Action(ds)
        ds.crmd_action(0).date_action = Today
        ' The state is set directly instead of through Change_Type_action, so date_cloture stays
        ' null and the add must be refused.
        ds.crmd_action(0).id_etat_action = eEtatAction.Effectué
        Assert.False(l_App.Add_Detail_Action(ds))
        Assert.NotEqual("", l_App.ErrorMsg)
    End Sub

    <Fact>
    Public Sub Action_Cloturee_Avant_Son_Debut_Est_Refusee()
        Dim l_App As New claAppAction(F.Bag, eSchemaContexteAction.aucun)
        Dim ds As New dsAction0
        l_App.New_Detail_Action(ds)
        With ds.crmd_action(0)
            .date_action = Today
            .id_etat_action = eEtatAction.Effectué
            .date_debut_encours = Today
            ' For example, a start of today and a closure of yesterday gives a closure one day
            ' before the start.
            .date_cloture = Today.AddDays(-1)
        End With
        Assert.False(l_App.Add_Detail_Action(ds))
        Assert.NotEqual("", l_App.ErrorMsg)
    End Sub

    ' Une catégorie de note absente de la liste en cache (créée depuis son chargement) donne la
    ' couleur par défaut d'une note.
    <Fact>
    Public Sub Categorie_De_Note_Absente_Du_Cache_Donne_La_Couleur_Par_Defaut()
        ' Built with False as the third argument, unlike the True used when the lists are loaded
        ' at login. Category 5 is absent from this cache, and 0 is the default colour the test
        ' expects.
        Dim l_Cache As New claAppCache(1, 1, False)
        Assert.Equal(0, l_Cache.Get_couleur_CategorieMem(5))
    End Sub

End Class
