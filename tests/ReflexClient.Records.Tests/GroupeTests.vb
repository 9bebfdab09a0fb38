''' <summary>
''' Groupes, établissements, filiales, listes de partenaires, concurrents et fournisseurs, favoris et
''' page d'accueil, menés depuis la fenêtre principale sur la base du ProgrammeFixture.
''' </summary>
<Collection("Programme")>
Public Class GroupeTests

    ''' <summary>
    ''' The fixture is shared by every class of the "Programme" collection. Each test here drives
    ''' its F.Main window and the same stored data through F.Bag, so rows, favourites, recents and
    ''' open DefInstance forms carry over from test to test. That is why several tests clear their
    ''' searches before they end.
    ''' </summary>
    Private ReadOnly F As ProgrammeFixture

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test. F.Sans_Ecran_Choisi therefore runs
    ''' before every test here, not once for the class.
    ''' </summary>
    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        ' Every test in the class reaches the main window, the messages and F.Bag through this
        ' single fixture reference.
        F = p_Fixture
        F.Sans_Ecran_Choisi()
    End Sub

    <Fact>
    Public Sub Groupe_Nouveau_Enregistre_Par_Sa_Fiche()
        ' The same UI sequence runs twice. The first run must save "Groupe Durand". The second
        ' run, with an identical name, must be refused. Keeping it in one Action makes sure both
        ' runs go through exactly the same steps.
        Dim l_Creer As Action = Sub()
                                    Cliquer(F.Main, "mnu_AllerGroupes")
                                    Cliquer(F.Main, "mnu_NouveauGroupe")
                                    f_Saisir(ReflexClient.frmDetailGroupe.DefInstance, "txt_Lib_Groupe", "Groupe Durand")
                                    Cliquer(ReflexClient.frmDetailGroupe.DefInstance, "mnu_Enregistrer")
                                End Sub
        ' The test needs F.Messages to be empty after this first run, so a plain creation must
        ' raise no message.
        F.Sans_Message(l_Creer)
        Assert.Empty(F.Messages)
        ' Single fails if the main window's group list holds no row with this name or holds two.
        ' This checks that the save reached the list shown to the user.
        Dim l_Ligne = F.Main.ds_ListeGroupe.crmd_groupe.Cast(Of dsGroupe1.crmd_groupeRow).Single(Function(r) r.lib_groupe = "Groupe Durand")
        Dim ds As New dsGroupe0
        ' Reading the group back through claAppGroupe by its id shows the name was stored, not
        ' only shown in the list.
        Call New claAppGroupe(F.Bag).Fill_Detail_Groupe(ds, l_Ligne.id_groupe)
        Assert.Equal("Groupe Durand", ds.crmd_groupe(0).lib_groupe)
        ' Un second groupe du même nom est refusé, et la liste n'en tient toujours qu'un
        F.Sans_Message(l_Creer)
        ' Exactly one message is expected from the second run: the refusal of the duplicate name.
        ' Zero or two messages both fail the test.
        Assert.Single(F.Messages)
        ' The refused form is unloaded, and the list is then reloaded, so the final count comes
        ' from fresh data rather than from the form's state.
        ReflexClient.frmDetailGroupe.UnloadDefInstance()
        F.Main.Groupe_Charger_Liste()
        ' Where followed by Single asserts that exactly one row still carries the name after the
        ' duplicate attempt.
        Assert.Single(F.Main.ds_ListeGroupe.crmd_groupe.Cast(Of dsGroupe1.crmd_groupeRow).Where(Function(r) r.lib_groupe = "Groupe Durand"))
    End Sub

    ''' <summary>
    ''' Creates a group directly through claAppGroupe, with no UI involved. The test fails with the
    ''' App's ErrorMsg if Add_Detail_Groupe refuses it. Otherwise it returns the id that
    ''' Add_Detail_Groupe wrote into the row.
    ''' </summary>
    Private Function f_Groupe(ByVal p_Lib As String) As Integer
        Dim ds As New dsGroupe0, l_App As New claAppGroupe(F.Bag)
        l_App.New_Detail_Groupe(ds)
        ds.crmd_groupe(0).lib_groupe = p_Lib
        Assert.True(l_App.Add_Detail_Groupe(ds), l_App.ErrorMsg)
        Return ds.crmd_groupe(0).id_groupe
    End Function

    ''' <summary>
    ''' Creates a company directly through claAppSociete. The default p_Id_Groupe = 0 is the same
    ''' value the exclusion test later expects for a company that belongs to no group.
    ''' </summary>
    Private Function f_Societe(ByVal p_Lib As String, ByVal p_Type As eSchemaTypeRelation, Optional ByVal p_Id_Groupe As Integer = 0) As Integer
        Dim l_App As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = p_Lib
        ds.crmd_societe(0).id_type_relation = p_Type
        ds.crmd_societe(0).id_groupe = p_Id_Groupe
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        Return ds.crmd_societe(0).id_societe
    End Function

    ''' <summary>La vue p_Vue de la liste des groupes (0 tous, 3 favoris, 4 récents) et la recherche p_Texte, lancée par son bouton.</summary>
    Private Function f_Chercher_Groupe(ByVal p_Texte As String, Optional ByVal p_Vue As Integer = 0) As DataView
        ' _dt_VoirGroupe holds the combo's views, one row per view, each with an "id" column. The
        ' combo index is found by matching that id, not by assuming a position. For example, p_Vue
        ' = 4 selects whichever row has id 4. Single throws if no row or several rows carry that
        ' id.
        Dim l_Vues As DataTable = CType(Champ(F.Main, "_dt_VoirGroupe"), DataTable)
        Dim l_Combo As CalreVo.Controls.VSComboBox = CType(Champ(F.Main, "_cbo_VoirGroupe"), CalreVo.Controls.VSComboBox)
        l_Combo.SelectedIndex = Enumerable.Range(0, l_Vues.Rows.Count).Single(Function(i) CInt(l_Vues.Rows(i)("id")) = p_Vue)
        CType(Champ(F.Main, "_txt_RechercherGroupe"), CalreVo.Controls.VSTextBox).BoxText = p_Texte
        ' The search only runs on the button click. Setting BoxText alone leaves the view
        ' unfiltered.
        CType(Champ(F.Main, "_btn_RechercherGroupe"), Button).PerformClick()
        ' Callers index this filtered view directly. Row 0 is the first group the search returned.
        Return CType(Champ(F.Main, "dv_ListeGroupe"), DataView)
    End Function

    ' La recherche de la liste des groupes retrouve un nom mal orthographié (soundex), puis la fiche modifie le groupe choisi
    <Fact>
    Public Sub Groupe_Recherche_Puis_Modifie()
        ' The group is created outside the UI. The misspelt search "Lefebre" below must still
        ' bring it first.
        Dim l_Id As Integer = f_Groupe("Lefebure Industries")
        Dim frm As ReflexClient.frmDetailGroupe = Nothing
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerGroupes")
                           F.Main.Groupe_Charger_Liste()
                           ' Row 0 of the result must be the new group. The Modifier click that
                           ' follows relies on that row being the one the list offers.
                           Assert.Equal(l_Id, CInt(f_Chercher_Groupe("Lefebre")(0)("id_groupe")))
                           ' The form is expected to open on the group the search just put first,
                           ' since the test then checks that this very id was renamed.
                           Cliquer(F.Main, "mnu_ModifierGroupe")
                           frm = ReflexClient.frmDetailGroupe.DefInstance
                           f_Saisir(frm, "txt_Lib_Groupe", "Lefebvre SA")
                           Cliquer(frm, "mnu_Enregistrer")
                           ' Le groupe ouvert est le premier des récents
                           Assert.Equal(l_Id, CInt(f_Chercher_Groupe("", 4)(0)("id_groupe")))
                           ' An empty search in view 0 puts the list back to all groups, so later
                           ' tests do not inherit this filter.
                           f_Chercher_Groupe("")
                       End Sub)
        Assert.Empty(F.Messages)
        ' Les récents enregistrés comme à la fermeture de la fenêtre principale, que le prochain démarrage relit
        GetType(ReflexClient.frmMain).GetMethod("Recents_Enregistrer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Main, Nothing)
        Dim dsRec As New dsRecents1
        Call New claAppRecents(1, 1).Fill_Liste_Recents(dsRec)
        ' Recents are keyed by the pair of table and id. This lookup therefore finds a group entry
        ' only, not a company that happens to share the number.
        Assert.NotNull(dsRec.crmc_recents.FindByid_tableid_recent(eSchemaTable.crmd_groupe, l_Id))
        Dim ds As New dsGroupe0
        Call New claAppGroupe(F.Bag).Fill_Detail_Groupe(ds, l_Id)
        Assert.Equal("Lefebvre SA", ds.crmd_groupe(0).lib_groupe)
        ReflexClient.frmDetailGroupe.UnloadDefInstance()
    End Sub

    ' Ajouter aux favoris, les retirer, puis supprimer, depuis la liste des groupes
    <Fact>
    Public Sub Groupe_Favori_Puis_Supprime_Depuis_La_Liste()
        ' The group is created outside the UI. Its id drives the "#" searches below, which narrow
        ' the list before each menu click.
        Dim l_Id As Integer = f_Groupe("Groupe Bernard")
        Dim dsFav As New dsFavoris1
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerGroupes")
                           F.Main.Groupe_Charger_Liste()
                           ' The test relies on a "#" plus id search leaving this group as the
                           ' list's choice for the favourites menu.
                           f_Chercher_Groupe("#" & l_Id)
                           Cliquer(F.Main, "mnu_AjouterFavorisGroupe")
                           ' Favourites are reread from storage after each menu click. This proves
                           ' the add and the removal were stored, not only shown.
                           Call New claAppFavoris(1, 1).Fill_Liste_Favoris(dsFav)
                           Assert.NotNull(dsFav.crmc_favoris.FindByid_tableid_favori(eSchemaTable.crmd_groupe, l_Id))
                           ' View 3 is the favourites view. The "Bernard" search within it must
                           ' return exactly one row.
                           Assert.Equal(1, f_Chercher_Groupe("Bernard", 3).Count) ' la vue des favoris
                           Cliquer(F.Main, "mnu_RetirerFavorisGroupe")
                           Call New claAppFavoris(1, 1).Fill_Liste_Favoris(dsFav)
                           Assert.Null(dsFav.crmc_favoris.FindByid_tableid_favori(eSchemaTable.crmd_groupe, l_Id))
                           ' The group is searched again by id, because the favourites view is
                           ' still current from the assertion above.
                           f_Chercher_Groupe("#" & l_Id)
                           ' The deletion asks for confirmation. The f_Oui handler passed with
                           ' this action answers it.
                           Cliquer(F.Main, "mnu_SupprimerGroupe")
                           ' The search is cleared so later tests see the full list.
                           f_Chercher_Groupe("")
                       End Sub, AddressOf f_Oui)
        Assert.Empty(F.Messages)
        Dim ds As New dsGroupe0
        Call New claAppGroupe(F.Bag).Fill_Detail_Groupe(ds, l_Id)
        ' The deleted group can still be read by id, with annule set. Deletion marks the row
        ' rather than removing it.
        Assert.True(ds.crmd_groupe(0).annule)
        ReflexClient.frmDetailGroupe.UnloadDefInstance()
    End Sub

    ' Un groupe qui tient encore une société la montre sur sa fiche, et n'est pas supprimé : la suppression le dit et le groupe reste
    <Fact>
    Public Sub Groupe_Avec_Societe_Non_Supprime()
        ' The company is attached to the group through p_Id_Groupe. Its presence is what must
        ' block the deletion below.
        Dim l_Id As Integer = f_Groupe("Groupe Fabre")
        f_Societe("Fabre Distribution", eSchemaTypeRelation.Client, l_Id)
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerGroupes")
                           F.Main.Groupe_Charger_Liste()
                           F.Main.Societe_Charger_Liste()
                           f_Chercher_Groupe("#" & l_Id)
                           ' Sa fiche montre la société du groupe
                           Cliquer(F.Main, "mnu_ModifierGroupe")
                           ' The group form's company grid is bound to a DataView. Single asserts
                           ' that the group holds exactly this one company.
                           Dim l_Vue As DataView = CType(CType(Champ(ReflexClient.frmDetailGroupe.DefInstance, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid).DataSource, DataView)
                           Assert.Equal("Fabre Distribution", CStr(l_Vue.Cast(Of DataRowView).Single()("lib_societe")))
                           ' The deletion is confirmed by f_Oui but must still be refused.
                           Cliquer(F.Main, "mnu_SupprimerGroupe")
                           f_Chercher_Groupe("")
                       End Sub, AddressOf f_Oui)
        ' One message is expected: the refusal of the deletion.
        Assert.Single(F.Messages)
        Dim dsGr As New dsGroupe0
        Call New claAppGroupe(F.Bag).Fill_Detail_Groupe(dsGr, l_Id)
        ' annule is still False, so the group was left as it was.
        Assert.False(dsGr.crmd_groupe(0).annule)
        ReflexClient.frmDetailGroupe.UnloadDefInstance()
    End Sub

    ' La fiche du groupe y inclut une société choisie par le sélecteur, puis l'en exclut
    <Fact>
    Public Sub Groupe_Inclut_Puis_Exclut_Une_Societe()
        ' The company is created with no group. The group form must include it through the company
        ' picker.
        Dim l_Id As Integer = f_Groupe("Groupe Garnier")
        Dim l_Id_Societe As Integer = f_Societe("Garnier Emballages", eSchemaTypeRelation.Client)
        Dim l_App As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
        F.Sans_Message(Sub()
                           F.Main.Societe_Charger_Liste()
                           Cliquer(F.Main, "mnu_AllerGroupes")
                           F.Main.Groupe_Charger_Liste()
                           f_Chercher_Groupe("#" & l_Id)
                           Cliquer(F.Main, "mnu_ModifierGroupe")
                           ' The include menu opens the company picker. The handler
                           ' f_Choisir_Societe, given "Garnier Emballages", chooses the company
                           ' and presses OK.
                           Cliquer(ReflexClient.frmDetailGroupe.DefInstance, "mnu_InclureSociete")
                           ' The company is read back from storage while still inside the action.
                           ' This shows the inclusion was stored at once, with no Enregistrer
                           ' click.
                           l_App.Fill_Detail_Societe(ds, dsMeta, l_Id_Societe)
                           Assert.Equal(l_Id, ds.crmd_societe(0).id_groupe)
                           Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(ReflexClient.frmDetailGroupe.DefInstance, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid)
                           ' Row 0 is selected because the included company is the only one in
                           ' this new group.
                           l_Grille.Select(0)
                           Cliquer(ReflexClient.frmDetailGroupe.DefInstance, "mnu_ExclureSociete")
                           f_Chercher_Groupe("")
                       End Sub, Function(p_Form) f_Choisir_Societe(p_Form, "Garnier Emballages"))
        Assert.Empty(F.Messages)
        l_App.Fill_Detail_Societe(ds, dsMeta, l_Id_Societe)
        ' After the exclusion the stored company has id_groupe 0 again, the value f_Societe gives
        ' a company with no group.
        Assert.Equal(0, ds.crmd_societe(0).id_groupe)
        ReflexClient.frmDetailGroupe.UnloadDefInstance()
    End Sub

    ' Le choix du type d'action qu'une nouvelle action ouvre : double-clic sur le premier type émis ; sinon le Oui d'une confirmation.
    Private Shared Function f_Type_Ou_Oui(ByVal p_Form As Form) As Boolean
        ' Any form other than the action-type picker falls through to f_Oui. The same handler can
        ' therefore answer the type choice on creation and the confirmation on deletion.
        If Not TypeOf p_Form Is ReflexClient.frmPickerTypeAction Then Return f_Oui(p_Form)
        ' The private DoubleClick handler is invoked with a null sender and null arguments. The
        ' test depends on that handler not using them.
        p_Form.GetType.GetMethod("gri_emis_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p_Form, {Nothing, Nothing})
        Return True
    End Function

    ' La page d'accueil : une action à faire créée, modifiée puis supprimée par les boutons de sa liste
    <Fact>
    Public Sub Accueil_Action_A_Faire_Creee_Modifiee_Supprimee()
        Dim l_Id As Integer
        ' This is the home page's to-do action grid, looked up once. Its DataSource is read again
        ' on each selection because the list reloads after every save.
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeAction_AFaire"), CalreVo.Controls.VSDataGrid)
        ' The action is selected by id, not by position. The lambda reads l_Id when it runs, so it
        ' must only be called after the id has been taken from the saved form.
        Dim l_Choisir As Action = Sub()
                                      Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
                                      l_Grille.UnSelectAllRows()
                                      l_Grille.Select(Enumerable.Range(0, l_Vue.Count).Single(Function(i) CInt(l_Vue(i)("id_action")) = l_Id))
                                  End Sub
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerAccueil")
                           Cliquer(F.Main, "btn_ts_AccueilActionsAFaire_Nouveau")
                           f_Saisir(ReflexClient.frmDetailAction.DefInstance, "txt_Objet", "Relancer Garnier")
                           Cliquer(ReflexClient.frmDetailAction.DefInstance, "mnu_Enregistrer")
                           ' The new action's id is read from the detail form's dataset after
                           ' Enregistrer has assigned it.
                           l_Id = CType(Champ(ReflexClient.frmDetailAction.DefInstance, "ds_DetailAction"), dsAction0).crmd_action(0).id_action
                           l_Choisir()
                           Cliquer(F.Main, "btn_ts_AccueilActionsAFaire_Modifier")
                           f_Saisir(ReflexClient.frmDetailAction.DefInstance, "txt_Objet", "Relancer M. Garnier")
                           Cliquer(ReflexClient.frmDetailAction.DefInstance, "mnu_Enregistrer")
                           ' The action is selected again after the modification, since saving
                           ' reloads the to-do list.
                           l_Choisir()
                           Cliquer(F.Main, "btn_ts_AccueilActionsAFaire_Supprimer")
                       End Sub, AddressOf f_Type_Ou_Oui)
        Assert.Empty(F.Messages)
        Dim ds As New dsAction0
        Call New claAppAction(F.Bag, eSchemaContexteAction.utilisateur).Fill_Detail_Action(ds, l_Id)
        Assert.Equal("Relancer M. Garnier", ds.crmd_action(0).objet)
        ' One stored row records both steps: the modified object and the annule flag set by the
        ' deletion.
        Assert.True(ds.crmd_action(0).annule)
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' La liste des partenaires crée un partenaire, le met dans les favoris puis le supprime, favori compris
    <Fact>
    Public Sub Partenaire_Nouveau_Favori_Supprime_Depuis_Sa_Liste()
        Dim frm As ReflexClient.frmDetailSociete = Nothing
        Dim l_Row As dsSociete1.crmd_societeRow = Nothing
        ' One claAppFavoris instance is reused to reread favourites, both inside the action and
        ' after it.
        Dim dsFav As New dsFavoris1, l_App As New claAppFavoris(1, 1)
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerPartenaires")
                           Cliquer(F.Main, "mnu_NouveauPartenaire")
                           frm = ReflexClient.frmDetailSociete.DefInstance
                           f_Saisir(frm, "txt_Societe", "Conseil Girard")
                           Cliquer(frm, "mnu_Enregistrer")
                           ' The detail form is unloaded before the list is used, so the menus
                           ' that follow act on the main window's grid.
                           ReflexClient.frmDetailSociete.UnloadDefInstance()
                           ' l_Row is kept outside the lambda. After the action, the assertions
                           ' read id_type_relation and annule from this same row object of the
                           ' main window's list.
                           l_Row = F.Main.ds_ListeSociete.crmd_societe.Cast(Of dsSociete1.crmd_societeRow).Single(Function(r) r.lib_societe = "Conseil Girard")
                           Dim l_Id As Integer = l_Row.id_societe
                           Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid)
                           ' The view is captured once. l_Choisir then locates the company by id
                           ' in it each time it is called.
                           Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
                           Dim l_Choisir As Action = Sub()
                                                         l_Grille.UnSelectAllRows()
                                                         l_Grille.Select(Enumerable.Range(0, l_Vue.Count).Single(Function(i) CInt(l_Vue(i)("id_societe")) = l_Id))
                                                     End Sub
                           l_Choisir()
                           Cliquer(F.Main, "mnu_AjouterFavorisPartenaire")
                           l_App.Fill_Liste_Favoris(dsFav)
                           ' Favourites are keyed by table and id. This one must be a crmd_societe
                           ' entry for the new partner.
                           Assert.NotNull(dsFav.crmc_favoris.FindByid_tableid_favori(eSchemaTable.crmd_societe, l_Id))
                           l_Choisir() ' sous Mono, la grille rechargée a perdu sa sélection
                           Cliquer(F.Main, "mnu_SupprimerPartenaire")
                       End Sub, AddressOf f_Oui)
        Assert.Empty(F.Messages)
        ' A company created from the partners list receives the Partenaire relation type without
        ' the form setting it.
        Assert.Equal(CInt(eSchemaTypeRelation.Partenaire), CInt(l_Row.id_type_relation))
        Assert.True(l_Row.annule)
        l_App.Fill_Liste_Favoris(dsFav)
        ' Deleting the partner also removed its favourite from storage.
        Assert.Null(dsFav.crmc_favoris.FindByid_tableid_favori(eSchemaTable.crmd_societe, l_Row.id_societe))
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Les listes des fournisseurs et des concurrents ne montrent que leur type de relation, et la recherche intelligente y filtre
    <Fact>
    Public Sub Fournisseurs_Et_Concurrents_Filtres_Par_Leur_Liste()
        ' Two suppliers and one competitor are created so that each list has a name it must show
        ' and a name it must hide.
        f_Societe("Transports Leroy", eSchemaTypeRelation.Fournisseur)
        f_Societe("Garage Lemoine", eSchemaTypeRelation.Fournisseur)
        f_Societe("Tissus Moreau", eSchemaTypeRelation.Concurrent)
        ' The lambda joins the grid's current names with ";", for example "Garage
        ' Lemoine;Transports Leroy". It reads DataSource on every call, because each menu click
        ' swaps the list.
        Dim l_Noms As Func(Of String) = Function() String.Join(";", CType(CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid).DataSource, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("lib_societe"))))
        F.Sans_Message(Sub()
                           F.Main.Societe_Charger_Liste()
                           Cliquer(F.Main, "mnu_AllerFournisseurs")
                           ' Chaque liste ne tient que les sociétés de son type (d'autres tests en ajoutent d'autres)
                           Assert.Contains("Garage Lemoine", l_Noms())
                           Assert.Contains("Transports Leroy", l_Noms())
                           ' Contains and DoesNotContain on the joined string check for a
                           ' substring. A name from another type must be entirely absent.
                           Assert.DoesNotContain("Tissus Moreau", l_Noms())
                           ' La recherche intelligente retrouve un nom mal orthographié
                           CType(Champ(F.Main, "_chk_FiltreSociete_RechercheIntelligente"), CheckBox).Checked = True
                           Dim l_Recherche As CalreVo.Controls.VSTextBox = CType(Champ(F.Main, "_txt_RechercherSociete"), CalreVo.Controls.VSTextBox)
                           l_Recherche.BoxText = "Leroi"
                           CType(Champ(F.Main, "_btn_RechercherSociete"), Button).PerformClick()
                           ' Equal on the whole joined string means the misspelt "Leroi" left
                           ' exactly one row.
                           Assert.Equal("Transports Leroy", l_Noms())
                           ' The search text is cleared so the competitors list is not filtered by
                           ' "Leroi". The intelligent-search box stays checked.
                           l_Recherche.BoxText = ""
                           Cliquer(F.Main, "mnu_AllerConcurrents")
                           ' Switching to the competitors list must show only competitors, with
                           ' the supplier filtered out.
                           Assert.Contains("Tissus Moreau", l_Noms())
                           Assert.DoesNotContain("Transports Leroy", l_Noms())
                       End Sub)
        Assert.Empty(F.Messages)
    End Sub

    ' Une société créée depuis la liste des fournisseurs est un fournisseur, que cette liste montre
    <Fact>
    Public Sub Fournisseur_Nouveau_Dans_Sa_Liste()
        F.Sans_Message(Sub()
                           ' The company list is loaded before the suppliers list is opened, so
                           ' the new row has a list to join.
                           F.Main.Societe_Charger_Liste()
                           Cliquer(F.Main, "mnu_AllerFournisseurs")
                           Cliquer(F.Main, "mnu_NouveauFournisseur")
                           f_Saisir(ReflexClient.frmDetailSociete.DefInstance, "txt_Societe", "Emballages Fabre")
                           Cliquer(ReflexClient.frmDetailSociete.DefInstance, "mnu_Enregistrer")
                       End Sub)
        ' Creating and saving from the suppliers list must raise no message.
        Assert.Empty(F.Messages)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
        ' The grid is read after the form is unloaded. The main window's list already holds the
        ' new supplier.
        Dim l_Vue As DataView = CType(CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid).DataSource, DataView)
        Assert.Contains("Emballages Fabre", l_Vue.Cast(Of DataRowView).Select(Function(r) CStr(r("lib_societe"))))
    End Sub

    ''' <summary>La liste de toutes les sociétés, de tous les types, cherchée par p_Texte (recherche classique) avec son bouton.</summary>
    Private Function f_Chercher_Societe(ByVal p_Texte As String) As DataView
        ' Index 0 is the view showing all companies. Intelligent search is turned off and all six
        ' type boxes are checked, so neither the view, a type filter nor approximate matching
        ' changes the results.
        Champ(F.Main, "_cbo_VoirSociete").SelectedIndex = 0
        CType(Champ(F.Main, "_chk_FiltreSociete_RechercheIntelligente"), CheckBox).Checked = False
        For Each l_Type As String In {"Suspects", "Prospects", "Clients", "Fournisseurs", "Partenaires", "Concurrents"}
            Champ(F.Main, "_chk_FiltreSociete_" & l_Type).Checked = True
        Next
        ' The search text is set, then the button runs it. Setting the text alone does not filter
        ' the list.
        CType(Champ(F.Main, "_txt_RechercherSociete"), CalreVo.Controls.VSTextBox).BoxText = p_Texte
        CType(Champ(F.Main, "_btn_RechercherSociete"), Button).PerformClick()
        ' Returns the main window's filtered view, which callers index by row.
        Return CType(Champ(F.Main, "dv_ListeSociete"), DataView)
    End Function

    ' La deuxième de trois sociétés, puis le deuxième de trois groupes, choisis dans leur liste après un clic dans
    ' la liste vide d'une recherche sans résultat : « Modifier » ouvre et enregistre celui-là
    <Fact>
    Public Sub Societe_Et_Groupe_Choisis_Puis_Modifies()
        ' Three companies and three groups are created with the same prefix. Their alphabetical
        ' order, Durand, Martin, Petit, fixes which row is the second.
        For Each l_Nom As String In {"Durand", "Martin", "Petit"}
            f_Societe("Quincaillerie " & l_Nom, eSchemaTypeRelation.Client)
            f_Groupe("Groupe Vidal " & l_Nom)
        Next
        Dim l_Id_Societe, l_Id_Groupe As Integer
        F.Sans_Message(Sub()
                           Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid)
                           Cliquer(F.Main, "mnu_AllerSocietes")
                           F.Main.Societe_Charger_Liste()
                           ' "Zzz" matches nothing, so the grid is left empty before the real
                           ' search.
                           Assert.Equal(0, f_Chercher_Societe("Zzz").Count)
                           ' Setting ActiveControl stands for a click on the empty grid. The test
                           ' then checks that Modifier still opens the row chosen once results
                           ' come back.
                           F.Main.ActiveControl = l_Grille ' un clic dans la liste vide
                           Dim l_Vue As DataView = f_Chercher_Societe("Quincaillerie")
                           ' The order Durand, Martin, Petit is asserted first, so index 1 is
                           ' known to be Martin.
                           Assert.Equal("Quincaillerie Durand;Quincaillerie Martin;Quincaillerie Petit", String.Join(";", l_Vue.Cast(Of DataRowView).Select(Function(r) r("lib_societe"))))
                           ' The id is taken from the view before selecting, so the stored row can
                           ' be checked after the rename.
                           l_Id_Societe = CInt(l_Vue(1)("id_societe"))
                           l_Grille.UnSelectAllRows()
                           ' Clearing the selection and then selecting index 1 leaves Martin as
                           ' the only selected row.
                           l_Grille.Select(1)
                           Cliquer(F.Main, "mnu_ModifierSociete")
                           f_Saisir(ReflexClient.frmDetailSociete.DefInstance, "txt_Societe", "Quincaillerie Martin SA")
                           Cliquer(ReflexClient.frmDetailSociete.DefInstance, "mnu_Enregistrer")

                           ' The same variable now holds the group grid for the second half of the
                           ' test.
                           l_Grille = CType(Champ(F.Main, "_gri_ListeGroupe"), CalreVo.Controls.VSDataGrid)
                           Cliquer(F.Main, "mnu_AllerGroupes")
                           F.Main.Groupe_Charger_Liste()
                           Assert.Equal(0, f_Chercher_Groupe("Zzz").Count)
                           F.Main.ActiveControl = l_Grille
                           ' The group search is run with the shared prefix to find the three new
                           ' groups.
                           l_Vue = f_Chercher_Groupe("Groupe Vidal")
                           ' la recherche des groupes en retrouve aussi d'approchants (soundex)
                           Dim l_Ligne As Integer = Enumerable.Range(0, l_Vue.Count).Single(Function(i) CStr(l_Vue(i)("lib_groupe")) = "Groupe Vidal Martin")
                           ' The group search can also return approximate names. The row is
                           ' therefore found by its exact name, and only the row just before it is
                           ' checked to be Durand.
                           Assert.Equal("Groupe Vidal Durand", CStr(l_Vue(l_Ligne - 1)("lib_groupe")))
                           ' The group id is kept so the rename can be checked in storage after
                           ' the action.
                           l_Id_Groupe = CInt(l_Vue(l_Ligne)("id_groupe"))
                           l_Grille.UnSelectAllRows()
                           l_Grille.Select(l_Ligne)
                           Cliquer(F.Main, "mnu_ModifierGroupe")
                           f_Saisir(ReflexClient.frmDetailGroupe.DefInstance, "txt_Lib_Groupe", "Groupe Vidal Martin SA")
                           Cliquer(ReflexClient.frmDetailGroupe.DefInstance, "mnu_Enregistrer")
                           ' Both searches are cleared so later tests see full lists.
                           f_Chercher_Groupe("")
                           f_Chercher_Societe("")
                       End Sub)
        Assert.Empty(F.Messages)
        Dim ds As New dsSociete0
        Call New claAppSociete(F.Bag).Fill_Detail_Societe(ds, New dsMetaData0, l_Id_Societe)
        Assert.Equal("Quincaillerie Martin SA", ds.crmd_societe(0).lib_societe)
        Dim dsGr As New dsGroupe0
        Call New claAppGroupe(F.Bag).Fill_Detail_Groupe(dsGr, l_Id_Groupe)
        Assert.Equal("Groupe Vidal Martin SA", dsGr.crmd_groupe(0).lib_groupe)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
        ReflexClient.frmDetailGroupe.UnloadDefInstance()
    End Sub

    ' Le sélecteur de sociétés choisit la société p_Lib.
    Private Shared Function f_Choisir_Societe(ByVal p_Form As Form, ByVal p_Lib As String) As Boolean
        ' Returns False for any other form, which lets callers chain it with other handlers.
        ' f_Filiale tries it first on every form.
        If Not TypeOf p_Form Is ReflexClient.frmPickerSociete Then Return False
        Dim l_Vue As DataView = CType(Champ(p_Form, "dv_ListeSociete"), DataView)
        ' The row holding p_Lib becomes the current row before OK is pressed. Single throws if
        ' that name is missing or appears twice in the picker.
        CType(Champ(p_Form, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid).CurrentRowIndex = Enumerable.Range(0, l_Vue.Count).Single(Function(i) CStr(l_Vue(i)("lib_societe")) = p_Lib)
        CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
        Return True
    End Function

    ' La société détient 30 % des « Moulins Petit », choisis par le sélecteur de sociétés.
    Private Function f_Filiale(ByVal p_Form As Form, ByRef p_Demande As Boolean) As Boolean
        ' This handler is called for each dialog. The company picker is answered with "Moulins
        ' Petit", the subsidiary dialog is handled below, and anything else, such as a
        ' confirmation, gets f_Oui.
        If f_Choisir_Societe(p_Form, "Moulins Petit") Then Return True
        If Not TypeOf p_Form Is ReflexClient.frmDialogFiliale Then Return f_Oui(p_Form)
        ' In Modification mode the dialog gets 40 and OK. This is the value the modify step later
        ' asserts.
        If CInt(Champ(p_Form, "_ModeSaisie")) = eModeSaisie.Modification Then
            CType(Champ(p_Form, "_txt_Pourcentage_Mere"), CalreVo.Controls.VSTextBox).BoxText = "40"
            CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
        ElseIf Not p_Demande Then
            p_Demande = True
            CType(Champ(p_Form, "_rad_Mere"), RadioButton).Checked = True
            ' 30 is typed with the Mere option checked. The test later reads pourcentage 30 and
            ' this company as id_societe_mere.
            CType(Champ(p_Form, "_txt_Pourcentage_Mere"), CalreVo.Controls.VSTextBox).BoxText = "30"
            ' The right-button handler is posted with BeginInvoke, not called directly. The
            ' company picker then opens after this handler returns, and the picker is answered by
            ' the first line of this function.
            p_Form.BeginInvoke(Sub() p_Form.GetType.GetMethod("txt_Societe_Filiale_RightButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p_Form, {Nothing, Nothing}))
        ElseIf CInt(Champ(p_Form, "_Id_Societe_Filiale")) > 0 Then
            CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
        End If
        Return True
    End Function

    ''' <summary>Une société nouvelle, saisie et enregistrée par sa fiche, qui reste ouverte.</summary>
    Private Shared Function f_Societe_Ouverte(ByVal p_Lib As String) As ReflexClient.frmDetailSociete
        ' The function is Shared, so it reaches the main window through frmMain.DefInstance rather
        ' than the fixture.
        ReflexClient.frmMain.DefInstance.Societe_Nouveau(eSchemaTypeRelation.Client, 0)
        Dim frm As ReflexClient.frmDetailSociete = ReflexClient.frmDetailSociete.DefInstance
        f_Saisir(frm, "txt_Societe", p_Lib)
        Cliquer(frm, "mnu_Enregistrer")
        ' The form is returned still open, so callers can use its menus for establishments and
        ' subsidiaries.
        Return frm
    End Function

    ' Un établissement créé, modifié puis supprimé depuis la fiche de sa société
    <Fact>
    Public Sub Etablis_Cree_Modifie_Supprime_Depuis_Sa_Societe()
        ' Declared outside the action so the id read inside can be checked against storage
        ' afterwards.
        Dim l_Id As Integer
        F.Sans_Message(Sub()
                           Dim frmSoc As ReflexClient.frmDetailSociete = f_Societe_Ouverte("Brasserie Roux")
                           Cliquer(frmSoc, "mnu_NouveauEtablis")
                           f_Saisir(ReflexClient.frmDetailEtablis.DefInstance, "txt_Lib_Etablis", "Usine de Lyon")
                           Cliquer(ReflexClient.frmDetailEtablis.DefInstance, "mnu_Enregistrer")
                           ' This is the establishment grid of the company form. Its DataView is
                           ' captured once and searched on each selection.
                           Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(frmSoc, "_gri_ListeEtablis"), CalreVo.Controls.VSDataGrid)
                           Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
                           Dim l_Choisir As Action = Sub()
                                                         l_Grille.UnSelectAllRows()
                                                         ' Matching by prefix lets the same selector find the
                                                         ' row both before and after the rename to "Usine de
                                                         ' Lyon Sud".
                                                         l_Grille.Select(Enumerable.Range(0, l_Vue.Count).Single(Function(i) CStr(l_Vue(i)("lib_etablis")).StartsWith("Usine de Lyon")))
                                                     End Sub
                           l_Choisir()
                           Cliquer(frmSoc, "mnu_ModifierEtablis")
                           f_Saisir(ReflexClient.frmDetailEtablis.DefInstance, "txt_Lib_Etablis", "Usine de Lyon Sud")
                           Cliquer(ReflexClient.frmDetailEtablis.DefInstance, "mnu_Enregistrer")
                           ' The id is read from the establishment form after the second save,
                           ' ready for the recents check and the final read.
                           l_Id = CType(Champ(ReflexClient.frmDetailEtablis.DefInstance, "ds_DetailEtablis"), dsEtablissement0).crmd_etablissement(0).id_etablissement
                           ' Le site ouvert est un récent des sites, pas de la société qui aurait son numéro
                           Assert.Null(F.Main.ds_ListeRecents.crmc_recents.FindByid_tableid_recent(eSchemaTable.crmd_societe, l_Id))
                           Assert.NotNull(F.Main.ds_ListeRecents.crmc_recents.FindByid_tableid_recent(eSchemaTable.crmd_etablissement, l_Id))
                           ' The row is selected again before deletion, since saving reloads the
                           ' grid.
                           l_Choisir()
                           Cliquer(frmSoc, "mnu_SupprimerEtablis")
                       End Sub, AddressOf f_Oui)
        Assert.Empty(F.Messages)
        Dim ds As New dsEtablissement0
        Call New claAppEtablis(F.Bag).Fill_Detail_Etablis(ds, l_Id)
        Assert.Equal("Usine de Lyon Sud", ds.crmd_etablissement(0).lib_etablis)
        ' The renamed value and the annule flag are both read from the one stored row.
        Assert.True(ds.crmd_etablissement(0).annule)
        ReflexClient.frmDetailEtablis.UnloadDefInstance()
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Un site ouvert depuis la fiche d'un contact, sans liste de sites ouverte, puis supprimé par sa fiche : il quitte les récents
    <Fact>
    Public Sub Etablis_Ouvert_Depuis_Un_Contact_Supprime_Quitte_Les_Recents()
        ' The company exists before the establishment, because New_Detail_Etablis receives its id.
        Dim l_Societe As Integer = f_Societe("Sucrerie Vautrin", eSchemaTypeRelation.Client)
        Dim l_App As New claAppEtablis(F.Bag), ds As New dsEtablissement0
        ' The establishment is created directly through claAppEtablis under that company, so no
        ' list of establishments is ever open.
        l_App.New_Detail_Etablis(ds, l_Societe)
        ds.crmd_etablissement(0).lib_etablis = "Dépôt de Vienne"
        Assert.True(l_App.Add_Detail_Etablis(ds), l_App.ErrorMsg)
        Dim l_Id As Integer = ds.crmd_etablissement(0).id_etablissement
        F.Sans_Message(Sub()
                           ' The contact form is opened with the company and establishment ids.
                           ' Its establishment box then refers to this site.
                           F.Main.Contact_Nouveau(l_Societe, l_Id, "")
                           Dim frm As ReflexClient.frmDetailContact = ReflexClient.frmDetailContact.DefInstance
                           ' The private left-button handler of the establishment box is invoked
                           ' by reflection with null arguments. The test then expects the
                           ' establishment to be in the main window's recents.
                           frm.GetType.GetMethod("txt_lib_Etablis_LeftButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {Nothing, Nothing})
                           Assert.NotNull(F.Main.ds_ListeRecents.crmc_recents.FindByid_tableid_recent(eSchemaTable.crmd_etablissement, l_Id))
                           ' The establishment is deleted from its own form, with the confirmation
                           ' answered by f_Oui.
                           Cliquer(ReflexClient.frmDetailEtablis.DefInstance, "mnu_Supprimer")
                       End Sub, AddressOf f_Oui)
        Assert.Empty(F.Messages)
        ' After the deletion the establishment entry is gone from the main window's recents.
        Assert.Null(F.Main.ds_ListeRecents.crmc_recents.FindByid_tableid_recent(eSchemaTable.crmd_etablissement, l_Id))
        ReflexClient.frmDetailEtablis.UnloadDefInstance()
        ReflexClient.frmDetailContact.UnloadDefInstance()
    End Sub

    ' Une filiale déclarée, modifiée puis supprimée depuis la fiche de sa société mère
    <Fact>
    Public Sub Filiale_Declaree_Modifiee_Supprimee_Depuis_Sa_Societe()
        ' l_Demande is captured by every lambda below. The picker sequence in f_Filiale therefore
        ' starts once, and later dialogs take the other branches.
        Dim frmSoc As ReflexClient.frmDetailSociete = Nothing, l_Demande As Boolean
        ' "Moulins Petit" must exist before the company picker looks for it by name.
        f_Societe("Moulins Petit", eSchemaTypeRelation.Client)
        F.Main.Societe_Charger_Liste()
        F.Sans_Message(Sub()
                           frmSoc = f_Societe_Ouverte("Minoterie Blanc")
                           Cliquer(frmSoc, "mnu_NouveauFiliale")
                       End Sub, Function(p_Form) f_Filiale(p_Form, l_Demande))
        Assert.Empty(F.Messages)
        ' The mother's id is read from the detail form's dataset after it was saved.
        Dim l_Id As Integer = CType(Champ(frmSoc, "ds_DetailSociete"), dsSociete0).crmd_societe(0).id_societe
        Dim dsFil As New dsFiliale1
        Call New claAppFiliale(1, 1).Fill_Liste_Filiale(dsFil, l_Id)
        ' Single asserts that exactly one subsidiary link was stored for the mother.
        Dim l_Filiale As dsFiliale1.crmd_filialeRow = dsFil.crmd_filiale.Cast(Of dsFiliale1.crmd_filialeRow).Single()
        Assert.Equal("Moulins Petit", l_Filiale.lib_societe)
        Assert.Equal(30, CInt(l_Filiale.pourcentage))
        Assert.Equal(l_Id, l_Filiale.id_societe_mere)
        ' Le lien choisi sur le diagramme de la société, modifié puis supprimé
        Dim l_Diagramme As CalreVo.Controls.VSDiagram1 = CType(Champ(frmSoc, "_dia_Filiale"), CalreVo.Controls.VSDiagram1)
        Dim l_Id_Filiale As Integer = l_Filiale.id_societe_filiale
        ' Modify and then delete each need the link to be selected on the diagram first, so the
        ' loop clicks it before each menu.
        For Each l_Menu As String In {"mnu_ModifierFiliale", "mnu_SupprimerFiliale"}
            F.Sans_Message(Sub()
                               ' Un clic sur le milieu du lien le choisit
                               Dim l_Lien As CalreVo.Controls.VSDiagramLink = l_Diagramme.GetLink(l_Id_Filiale)
                               ' The midpoint of the two anchors is shifted by AutoScrollPosition,
                               ' which WinForms reports as negative when scrolled. For example,
                               ' anchors (100,40) and (300,120) give (200,80). With the diagram
                               ' scrolled 50 px down, the click goes to (200,30).
                               Dim l_Point As New Drawing.Point((l_Lien.Anchor1.X + l_Lien.Anchor2.X) \ 2 + l_Diagramme.AutoScrollPosition.X, (l_Lien.Anchor1.Y + l_Lien.Anchor2.Y) \ 2 + l_Diagramme.AutoScrollPosition.Y)
                               ' OnMouseClick is protected, so it is invoked by reflection with a
                               ' left click at that point.
                               GetType(CalreVo.Controls.VSDiagram1).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Diagramme, {New MouseEventArgs(MouseButtons.Left, 1, l_Point.X, l_Point.Y, 0)})
                               Cliquer(frmSoc, l_Menu)
                           End Sub, Function(p_Form) f_Filiale(p_Form, l_Demande))
            Assert.Empty(F.Messages)
            Call New claAppFiliale(1, 1).Fill_Liste_Filiale(dsFil, l_Id)
            ' Only the modify pass checks pourcentage, for the 40 typed by f_Filiale.
            If l_Menu = "mnu_ModifierFiliale" Then Assert.Equal(40, CInt(dsFil.crmd_filiale(0).pourcentage))
        Next
        ' dsFil was last filled after the delete pass, so it must have no rows left.
        Assert.Equal(0, dsFil.crmd_filiale.Count)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Sans le droit de modifier, la fiche de la société mère s'ouvre en consultation : un clic sur la boîte de sa filiale
    ' n'y offre pas la suppression du lien.
    <Fact>
    Public Sub Filiale_Non_Supprimable_En_Consultation()
        Dim l_App As New claAppFiliale(1, 1), ds As New dsFiliale0
        l_App.New_Detail_Filiale(ds)
        ds.crmd_filiale(0).id_societe_mere = f_Societe("Morel Holding", eSchemaTypeRelation.Client)
        ds.crmd_filiale(0).id_societe_filiale = f_Societe("Tuiles Morel", eSchemaTypeRelation.Client)
        ds.crmd_filiale(0).pourcentage = 50
        Assert.True(l_App.Add_Detail_Filiale(ds), l_App.ErrorMsg)
        F.Main.Societe_Charger_Liste()
        ' The privilege is saved and restored in Finally, because F.Bag is shared with every other
        ' test.
        Dim l_Modifier As Boolean = F.Bag.UserProfile.Privilege.ModificationAutorisee
        F.Bag.UserProfile.Privilege.ModificationAutorisee = False
        Try
            F.Sans_Message(Sub()
                               ' These lines follow the opening sequence step by step: plug the
                               ' form, reset navigation to the one mother id, configure in
                               ' Modification mode, then show.
                               F.Main.Societe_plug_formulaire_detail()
                               Dim frmSoc As ReflexClient.frmDetailSociete = ReflexClient.frmDetailSociete.DefInstance
                               frmSoc._oNavigation.Reset(0)
                               frmSoc._oNavigation.Add(ds.crmd_filiale(0).id_societe_mere)
                               ' Formulaire_Configurer must report success with relation type 0
                               ' before the form is shown.
                               Assert.True(frmSoc.Formulaire_Configurer(eModeSaisie.Modification, CType(0, eSchemaTypeRelation), False))
                               F.Main.Societe_show_formulaire_detail()
                               ' Un clic sur le milieu de la boîte de la filiale
                               Dim l_Diagramme As CalreVo.Controls.VSDiagram1 = CType(Champ(frmSoc, "_dia_Filiale"), CalreVo.Controls.VSDiagram1)
                               ' _Boxes is a private list of the diagram. The single box at Level
                               ' 2 is the subsidiary, and Single fails if there is none or more
                               ' than one.
                               Dim l_Boite As CalreVo.Controls.VSDiagramBox = CType(Champ(l_Diagramme, "_Boxes"), List(Of CalreVo.Controls.VSDiagramBox)).Single(Function(b) b.Level = 2)
                               ' The click lands at the centre of the box, shifted by
                               ' AutoScrollPosition in the same way as a link click.
                               GetType(CalreVo.Controls.VSDiagram1).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Diagramme,
                                   {New MouseEventArgs(MouseButtons.Left, 1, l_Boite.X + l_Boite.Width \ 2 + l_Diagramme.AutoScrollPosition.X, l_Boite.Y + l_Boite.Height \ 2 + l_Diagramme.AutoScrollPosition.Y, 0)})
                               ' With modification forbidden, both the toolbar button and the menu
                               ' entry for deletion must stay disabled.
                               Assert.False(CType(Champ(frmSoc, "_btn_ts_Filiale_Supprimer"), ToolStripItem).Enabled)
                               Assert.False(CType(Champ(frmSoc, "_mnu_SupprimerFiliale"), ToolStripItem).Enabled)
                           End Sub)
            Assert.Empty(F.Messages)
        Finally
            ' Restored even if an assertion fails. The form is unloaded as well so the next test
            ' opens it fresh.
            F.Bag.UserProfile.Privilege.ModificationAutorisee = l_Modifier
            ReflexClient.frmDetailSociete.UnloadDefInstance()
        End Try
    End Sub

    ' Les parts du capital d'une filiale ne passent pas 100 % : une seconde mère à 60 % est refusée
    <Fact>
    Public Sub Filiale_Capital_Au_Plus_100()
        Dim l_Fille As Integer = f_Societe("Biscuits Roy", eSchemaTypeRelation.Client)
        Dim l_App As New claAppFiliale(1, 1), l_Resultats As New List(Of Boolean)
        ' Two mothers each take 60 % of the same subsidiary. The first takes it to 60 %, and the
        ' second would take it to 120 %.
        For Each l_Mere As Integer In {f_Societe("Roy Holding", eSchemaTypeRelation.Client), f_Societe("Roy Invest", eSchemaTypeRelation.Client)}
            Dim ds As New dsFiliale0
            l_App.New_Detail_Filiale(ds)
            ds.crmd_filiale(0).id_societe_mere = l_Mere
            ds.crmd_filiale(0).id_societe_filiale = l_Fille
            ds.crmd_filiale(0).pourcentage = 60
            l_Resultats.Add(l_App.Add_Detail_Filiale(ds))
        Next
        ' The order matters: the first link must be accepted and the second refused.
        Assert.Equal({True, False}, l_Resultats)
    End Sub

End Class
