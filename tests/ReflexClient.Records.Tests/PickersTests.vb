Imports System.Reflection

''' <summary>
''' Les sélecteurs et dialogues ouverts depuis les fiches société, contact, action et opportunité
''' (boutons « ... » des champs, menus de la fiche), sur la base du ProgrammeFixture.
''' </summary>
<Collection("Programme")>
Public Class PickersTests
    Implements IDisposable

    ''' <summary>
    ''' The fixture shared by every test in the "Programme" collection; the tests reach the main
    ''' form, the bag passed to the application classes, and the collected messages through it.
    ''' </summary>
    Private ReadOnly F As ProgrammeFixture
    ''' <summary>
    ''' Shared across instances because xUnit builds a new PickersTests for each test; it lets the
    ''' constructor add the lookup rows only the first time.
    ''' </summary>
    Private Shared s_Parametres As Boolean
    ''' <summary>
    ''' A reflection handle to frmMain's private instance field _EcranCourant, looked up once for
    ''' the type and then read and written on the fixture's main form.
    ''' </summary>
    Private Shared ReadOnly s_EcranCourant As FieldInfo = GetType(ReflexClient.frmMain).GetField("_EcranCourant", BindingFlags.NonPublic Or BindingFlags.Instance)
    ''' <summary>
    ''' The value of frmMain._EcranCourant before this test, which Dispose writes back.
    ''' </summary>
    Private ReadOnly _EcranCourant As Object

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
        _EcranCourant = s_EcranCourant.GetValue(F.Main)
        ' For the length of each test, frmMain._EcranCourant holds -1 as a Short, the field's
        ' type; Dispose puts back the saved value.
        s_EcranCourant.SetValue(F.Main, CShort(-1))
        ' Only the first test to run adds the rows below, so later tests can rely on them without
        ' adding duplicates.
        If s_Parametres Then Return
        s_Parametres = True
        ' Une division NAF et deux codes (le second sous la division « zéro » du modèle), un type d'action émis de la famille 2
        Dim l_App As New claAppGenerique(1, 1), ds As New DataSet
        ' The table has to exist under this name before Fill_Liste_Generique_Triee fills it; row 0
        ' is then added through the same generic list class and written back with
        ' Update_Liste_Generique.
        ds.Tables.Add("crmp_naf_division")
        l_App.Fill_Liste_Generique_Triee(ds, "cod_naf_division")
        Dim l_Division As DataRow = l_App.Add_Row_Liste_Generique(ds, 0)
        l_Division("cod_naf_division") = "A"
        l_Division("lib_naf_division") = "Agriculture"
        Assert.True(l_App.Update_Liste_Generique(ds))
        ' NAF rows 1 and 2 get the codes "01.1" & 1 = "01.11" and "01.12"; only row 1 is under
        ' division "A", so Naf_Choisi_Par_Sa_Division expects {"01.11"} after choosing "A" and
        ' id_naf 1 after saving.
        For Each l_Naf As Integer In {1, 2}
            claListeTest.Ajouter_Ligne("crmp_naf", l_Naf, Sub(r, c)
                                                             If c.ColumnName = "cod_naf" Then r(c) = "01.1" & l_Naf
                                                             If c.ColumnName = "lib_naf" Then r(c) = If(l_Naf = 1, "Culture de céréales", "Culture de légumes")
                                                             If c.ColumnName = "cod_naf_division" Then r(c) = If(l_Naf = 1, "A", "0")
                                                         End Sub)
        Next
        ' Type 3 is in family 2 with recu False; Type_Action_Choisi_Dans_Une_Autre_Famille expects
        ' exactly {3} in the emitted grid after switching family, and family 2 on the action.
        claListeTest.Ajouter_Ligne("crmp_type_action", 3, Sub(r, c)
                                                              If c.ColumnName = "id_famille_action" Then r(c) = 2
                                                              If c.ColumnName = "recu" Then r(c) = False
                                                              If c.ColumnName = "lib_type_action" Then r(c) = "Courrier envoyé"
                                                          End Sub)
        ' Rows added straight to the tables are reloaded so the forms and pickers can see them.
        F.Recharger_Listes()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Restores the field saved by the constructor, so each test starts from the screen state
        ' it found.
        s_EcranCourant.SetValue(F.Main, _EcranCourant)
    End Sub

    ''' <summary>Le bouton de droite (« ... ») d'un champ à choix.</summary>
    Private Shared Sub Bouton_Droit(ByVal p_Form As Form, ByVal p_Champ As String)
        ' Reads the private __Rbtn button of the VSBox that Champ finds under the "_"-prefixed
        ' name, then clicks it in code; any dialog it opens reaches the handler given to
        ' F.Sans_Message.
        CType(GetType(CalreVo.Controls.VSBox).GetField("__Rbtn", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Champ(p_Form, "_" & p_Champ)), Button).PerformClick()
    End Sub

    ''' <summary>Un clic sur la ligne de la grille dont la colonne a la valeur donnée.</summary>
    Private Shared Sub Choisir_Ligne(ByVal p_Form As Object, ByVal p_Grille As String, ByVal p_Colonne As String, ByVal p_Valeur As Object)
        ' Only works when the grid is bound to a DataView; the cast fails for any other data
        ' source.
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(p_Form, "_" & p_Grille), CalreVo.Controls.VSDataGrid)
        Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
        ' Clears the current selection first, so only the matched row ends up selected when OK
        ' reads the choice.
        l_Grille.UnSelectAllRows()
        ' Single throws when no row or more than one row matches. Equals on a boxed value also
        ' compares its type, so the caller must pass the column's own type: an Integer 7 does not
        ' equal a Short 7, which is why the user test passes CShort(7).
        l_Grille.CurrentRowIndex = Enumerable.Range(0, l_Vue.Count).Single(Function(i) l_Vue(i)(p_Colonne).Equals(p_Valeur))
        l_Grille.Select(l_Grille.CurrentRowIndex)
    End Sub

    ''' <summary>
    ''' The DataView behind a grid, used by the tests to check which rows a filter or search left
    ''' visible.
    ''' </summary>
    Private Shared Function Vue(ByVal p_Form As Object, ByVal p_Grille As String) As DataView
        Return CType(CType(Champ(p_Form, "_" & p_Grille), CalreVo.Controls.VSDataGrid).DataSource, DataView)
    End Function

    ' Le premier type d'action émis, double-cliqué dans le choix qu'une nouvelle action ouvre.
    Private Shared Function f_Type_Action(ByVal p_Form As Form) As Boolean
        ' Returns False for any other form, so a handler can try this first and then test for its
        ' own picker.
        If Not TypeOf p_Form Is ReflexClient.frmPickerTypeAction Then Return False
        ' Calls the private double-click handler of the emitted-types grid with no sender or event
        ' arguments, just as a user double-click on the grid would.
        p_Form.GetType.GetMethod("gri_emis_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p_Form, {Nothing, Nothing})
        Return True
    End Function

    ''' <summary>
    ''' Creates the société through the application class rather than the form, with Client as the
    ''' default relation type. The assertion shows ErrorMsg when the insert fails, and the id is
    ''' read back from the row after Add_Detail_Societe.
    ''' </summary>
    Private Function f_Societe(ByVal p_Lib As String, Optional ByVal p_Type As eSchemaTypeRelation = eSchemaTypeRelation.Client) As Integer
        Dim l_App As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = p_Lib
        ds.crmd_societe(0).id_type_relation = p_Type
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        Return ds.crmd_societe(0).id_societe
    End Function

    ''' <summary>La fiche d'une société existante, ouverte comme la liste l'ouvre.</summary>
    Private Shared Function f_Fiche_Societe(ByVal p_Id As Integer) As ReflexClient.frmDetailSociete
        ' The same steps the list follows: plug the form in, reset navigation and add the one id,
        ' configure it in Modification mode, and only then show it.
        ReflexClient.frmMain.DefInstance.Societe_plug_formulaire_detail()
        Dim frm As ReflexClient.frmDetailSociete = ReflexClient.frmDetailSociete.DefInstance
        frm._oNavigation.Reset(0)
        frm._oNavigation.Add(p_Id)
        ' Formulaire_Configurer returns False when the form cannot be set up, which fails the test
        ' here before anything is shown.
        Assert.True(frm.Formulaire_Configurer(eModeSaisie.Modification, CType(0, eSchemaTypeRelation), False))
        ReflexClient.frmMain.DefInstance.Societe_show_formulaire_detail()
        Return frm
    End Function

    ' Le sélecteur de contacts d'une nouvelle action : le nom cherché mal orthographié (soundex), le contact
    ' choisi donne aussi sa société à l'action.
    <Fact>
    Public Sub Contact_Choisi_Pour_Une_Action()
        ' The contact is named "Vidalenc" and the search below uses "Vidalanc", so it can only be
        ' found through the soundex match.
        Dim l_Id_Societe As Integer = f_Societe("Scierie Vidal")
        Dim l_App As New claAppContact(F.Bag), dsC As New dsContact0, dsMeta As New dsMetaData0
        l_App.New_Detail_Contact(dsC, dsMeta)
        dsC.crmd_contact(0).nom = "Vidalenc"
        dsC.crmd_contact(0).id_societe = l_Id_Societe
        Assert.True(l_App.Add_Detail_Contact(dsC, dsMeta), l_App.ErrorMsg)
        Dim l_Id As Integer = dsC.crmd_contact(0).id_contact
        ' Both main lists are reloaded so the pickers list the société and contact just written to
        ' the database.
        F.Main.Societe_Charger_Liste()
        F.Main.Contact_Charger_Liste()
        Dim frm As ReflexClient.frmDetailAction = Nothing
        F.Sans_Message(Sub()
                           ' A new action first opens the action-type picker, which the handler
                           ' answers through f_Type_Action before the contact picker appears.
                           F.Main.Action_Nouveau(0, 0, 0, 0)
                           frm = ReflexClient.frmDetailAction.DefInstance
                           f_Saisir(frm, "txt_Objet", "Visite scierie")
                           Bouton_Droit(frm, "txt_Lib_contact")
                           ' Saving comes after the picker has closed, so the stored action
                           ' carries the contact and société that the picker set.
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, Function(p_Form)
                                    If f_Type_Action(p_Form) Then Return True
                                    If Not TypeOf p_Form Is ReflexClient.frmPickerContact Then Return False
                                    ' The search text is set on BoxText directly instead of being
                                    ' typed, then the search button runs the search.
                                    CType(Champ(p_Form, "_txt_Rechercher"), CalreVo.Controls.VSTextBox).BoxText = "Vidalanc"
                                    Cliquer(p_Form, "btn_Rechercher")
                                    ' The contact must be the first row of the search result, not
                                    ' just somewhere in it.
                                    Assert.Equal(l_Id, CInt(Vue(p_Form, "gri_ListeContact")(0)("id_contact")))
                                    Cliquer(p_Form, "btn_OK")
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        Dim ds As New dsAction0
        ' The action is read back from the database under the id held by the form's private
        ' dataset, so the check covers what was saved and not only what the form shows.
        Call New claAppAction(F.Bag, eSchemaContexteAction.utilisateur).Fill_Detail_Action(ds, CType(Champ(frm, "ds_DetailAction"), dsAction0).crmd_action(0).id_action)
        Assert.Equal(l_Id, ds.crmd_action(0).id_contact)
        ' The société was never entered on the action; it comes from the chosen contact.
        Assert.Equal(l_Id_Societe, ds.crmd_action(0).id_societe)
        ' Unloading the default instance lets the next test get a fresh action form.
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' Le sélecteur de codes NAF d'une nouvelle société : la division choisie ne montre que ses codes.
    <Fact>
    Public Sub Naf_Choisi_Par_Sa_Division()
        Dim frm As ReflexClient.frmDetailSociete = Nothing
        F.Sans_Message(Sub()
                           ' A new prospect société; its name is entered so the save below can
                           ' succeed.
                           F.Main.Societe_Nouveau(eSchemaTypeRelation.Prospect, 0)
                           frm = ReflexClient.frmDetailSociete.DefInstance
                           f_Saisir(frm, "txt_Societe", "Ferme Aubert")
                           ' L'onglet Détail, qui tient le code NAF
                           CType(Champ(frm, "_ongr_Societe"), TabControl).SelectedTab = CType(Champ(frm, "_ong_Detail"), TabPage)
                           Bouton_Droit(frm, "txt_Lib_Naf")
                           ' Retour à l'onglet Général : l'onglet Détail visible, ses années à 0 (hors 1900-2999) refusent l'enregistrement
                           CType(Champ(frm, "_ongr_Societe"), TabControl).SelectedTab = CType(Champ(frm, "_ong_General"), TabPage)
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, Function(p_Form)
                                    If Not TypeOf p_Form Is ReflexClient.frmPickerNaf Then Return False
                                    ' Choosing division "A" filters the code grid; row 2 belongs
                                    ' to division "0", so only "01.11" should remain.
                                    CType(Champ(p_Form, "_cbo_Sect_Naf"), CalreVo.Controls.VSComboBox).SelectedValue = "A"
                                    Assert.Equal({"01.11"}, Vue(p_Form, "gri_ListeNaf").Cast(Of DataRowView).Select(Function(v) CStr(v("cod_naf"))).ToArray)
                                    Cliquer(p_Form, "btn_OK")
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        ' The form shows the label of the chosen code, "Culture de céréales" for row 1.
        Assert.Equal("Culture de céréales", CType(Champ(frm, "_txt_Lib_Naf"), CalreVo.Controls.VSTextBox).BoxText)
        Dim ds As New dsSociete0
        Call New claAppSociete(F.Bag).Fill_Detail_Societe(ds, New dsMetaData0, CType(Champ(frm, "ds_DetailSociete"), dsSociete0).crmd_societe(0).id_societe)
        Assert.Equal(1, CInt(ds.crmd_societe(0).id_naf))
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Le sélecteur standard des groupes, depuis la fiche d'une nouvelle société.
    <Fact>
    Public Sub Groupe_Choisi_Pour_Une_Societe()
        ' The group is created through the application class, then the main group list is reloaded
        ' so the standard picker can offer it.
        Dim dsG As New dsGroupe0, l_AppG As New claAppGroupe(F.Bag)
        l_AppG.New_Detail_Groupe(dsG)
        dsG.crmd_groupe(0).lib_groupe = "Groupe Aubry"
        Assert.True(l_AppG.Add_Detail_Groupe(dsG), l_AppG.ErrorMsg)
        F.Main.Groupe_Charger_Liste()
        Dim frm As ReflexClient.frmDetailSociete = Nothing
        F.Sans_Message(Sub()
                           F.Main.Societe_Nouveau(eSchemaTypeRelation.Prospect, 0)
                           frm = ReflexClient.frmDetailSociete.DefInstance
                           f_Saisir(frm, "txt_Societe", "Aubry Frères")
                           Bouton_Droit(frm, "txt_Groupe")
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, Function(p_Form)
                                    If Not TypeOf p_Form Is ReflexClient.frmPickerStandard Then Return False
                                    ' The row is picked by the new group's id, so any other groups
                                    ' in the list cannot be chosen by mistake.
                                    Choisir_Ligne(p_Form, "gri_Liste", "id_groupe", dsG.crmd_groupe(0).id_groupe)
                                    Cliquer(p_Form, "btn_OK")
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        Dim ds As New dsSociete0
        Call New claAppSociete(F.Bag).Fill_Detail_Societe(ds, New dsMetaData0, CType(Champ(frm, "ds_DetailSociete"), dsSociete0).crmd_societe(0).id_societe)
        Assert.Equal(dsG.crmd_groupe(0).id_groupe, ds.crmd_societe(0).id_groupe)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Le sélecteur des utilisateurs d'une nouvelle action : l'utilisateur choisi est celui de l'action.
    <Fact>
    Public Sub Utilisateur_Choisi_Pour_Une_Action()
        ' User 7 is added for this test only; the picker must show it and the action must save
        ' id_user_action 7.
        claListeTest.Ajouter_Ligne("crmp_user", 7, Sub(r, c)
                                                      If c.ColumnName = "nom" Then r(c) = "Lenoir"
                                                      If c.ColumnName = "prenom" Then r(c) = "Anne"
                                                      If c.ColumnName = "login" Then r(c) = "anne"
                                                      If c.ColumnName = "actif" Then r(c) = True
                                                  End Sub)
        Dim frm As ReflexClient.frmDetailAction = Nothing
        F.Sans_Message(Sub()
                           F.Main.Action_Nouveau(0, 0, 0, 0)
                           frm = ReflexClient.frmDetailAction.DefInstance
                           f_Saisir(frm, "txt_Objet", "Tournée Lyon")
                           Bouton_Droit(frm, "txt_User_action")
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, Function(p_Form)
                                    If f_Type_Action(p_Form) Then Return True
                                    If Not TypeOf p_Form Is ReflexClient.frmPickerStandard Then Return False
                                    ' CShort(7), because Choisir_Ligne compares with Equals, which
                                    ' also compares the boxed type.
                                    Choisir_Ligne(p_Form, "gri_Liste", "id_user", CShort(7))
                                    Cliquer(p_Form, "btn_OK")
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        ' The field shows the name and first name joined as "Lenoir, Anne".
        Assert.Equal("Lenoir, Anne", CType(Champ(frm, "_txt_User_action"), CalreVo.Controls.VSTextBox).BoxText)
        Dim ds As New dsAction0
        Call New claAppAction(F.Bag, eSchemaContexteAction.utilisateur).Fill_Detail_Action(ds, CType(Champ(frm, "ds_DetailAction"), dsAction0).crmd_action(0).id_action)
        Assert.Equal(7, CInt(ds.crmd_action(0).id_user_action))
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' Le sélecteur de projets d'une opportunité et sa barre d'outils : un projet créé par frmDialogProjet,
    ' repris par le sélecteur puis choisi pour l'opportunité.
    <Fact>
    Public Sub Projet_Cree_Depuis_Le_Selecteur_D_Une_Opportunite()
        Dim frm As ReflexClient.frmDetailOpport = Nothing
        ' Records which picker instances the handler has already seen, since the same picker can
        ' come back through the handler more than once.
        Dim l_Vus As New HashSet(Of Form)
        F.Sans_Message(Sub()
                           ' The new opportunity is opened from the main menu, as a user would
                           ' open it.
                           Cliquer(F.Main, "mnu_NouveauOpport")
                           frm = ReflexClient.frmDetailOpport.DefInstance
                           Bouton_Droit(frm, "txt_Lib_Projet")
                       End Sub, Function(p_Form)
                                    ' The project dialog opened by the picker's New button: the
                                    ' label is entered and confirmed, which creates the project.
                                    If TypeOf p_Form Is ReflexClient.frmDialogProjet Then
                                        f_Saisir(p_Form, "txt_Lib_Projet", "Extension du moulin")
                                        Cliquer(p_Form, "btn_OK")
                                        Return True
                                    End If
                                    If Not TypeOf p_Form Is ReflexClient.frmPickerStandard Then Return False
                                    ' HashSet.Add returns True only the first time for a given
                                    ' form, so the New and OK clicks are queued only once for each
                                    ' picker.
                                    If l_Vus.Add(p_Form) Then
                                        ' Après la minuterie, qui ne revient pas tant que le dialogue ouvert par Nouveau attend
                                        p_Form.BeginInvoke(New MethodInvoker(Sub()
                                                                                 ' New opens frmDialogProjet (answered above); OK
                                                                                 ' then takes the project the picker shows after the
                                                                                 ' dialog.
                                                                                 Cliquer(p_Form, "btn_ts_Outils_Nouveau")
                                                                                 Cliquer(p_Form, "btn_OK")
                                                                             End Sub))
                                    End If
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        Dim l_Id As Integer = CType(Champ(frm, "ds_DetailOpport"), dsOpport0).crmd_opport_info(0).id_projet
        ' A positive id shows that a project was really chosen and created, not left at its
        ' default.
        Assert.True(l_Id > 0)
        ' The label is checked both in the database and in the form's field.
        Assert.Equal("Extension du moulin", New claAppProjet(F.Bag).Get_Lib_Projet(l_Id, True))
        Assert.Equal("Extension du moulin", CType(Champ(frm, "_txt_Lib_Projet"), CalreVo.Controls.VSTextBox).BoxText)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    ' Le type de relation d'une société changé par son dialogue (bouton du champ « type de relation »).
    <Fact>
    Public Sub Type_Relation_Change_Par_Son_Dialogue()
        ' The société starts as a prospect so the change to supplier can be seen.
        Dim l_Id As Integer = f_Societe("Menuiserie Caron", eSchemaTypeRelation.Prospect)
        ' Le profil de l'utilisateur ne demande pas de code ERP aux fournisseurs (registre du profil, relu comme au login)
        claListeTest.Ajouter_Ligne("crmp_profil_regis", 901, Sub(r, c)
                                                                If c.ColumnName = "cle" Then r(c) = "saisie_cod_erp_fournisseur"
                                                                If c.ColumnName = "valeur" Then r(c) = "N"
                                                            End Sub)
        ' The public shared g_AppProfil of the Global type, read and written through reflection;
        ' the old value is kept to put back afterwards.
        Dim l_Global As FieldInfo = GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global").GetField("g_AppProfil")
        Dim l_Profil As New claAppProfil, l_Ancien As Object = l_Global.GetValue(Nothing)
        ' The profile is filled again so it picks up the registry row added just above, and is
        ' then set as the global profile.
        l_Profil.Fill_Detail_Profil(New dsProfil1, 0)
        l_Global.SetValue(Nothing, l_Profil)
        F.Main.Societe_Charger_Liste()
        F.Sans_Message(Sub()
                           Bouton_Droit(f_Fiche_Societe(l_Id), "txt_type_relation")
                           ' The old profile goes back as soon as the button's click has returned,
                           ' while still inside Sans_Message.
                           l_Global.SetValue(Nothing, l_Ancien)
                       End Sub, Function(p_Form)
                                    If Not TypeOf p_Form Is ReflexClient.frmDialogTypeRelation Then Return False
                                    ' The combo's values are Bytes, so the enum is cast to Byte
                                    ' before it is assigned.
                                    CType(Champ(p_Form, "_cbo_Type_Relation"), CalreVo.Controls.VSComboBox).SelectedValue = CByte(eSchemaTypeRelation.Fournisseur)
                                    ' Valider is posted through BeginInvoke so the handler can
                                    ' return first; the click then runs from the dialog's message
                                    ' loop.
                                    p_Form.BeginInvoke(New MethodInvoker(Sub() Cliquer(p_Form, "btn_Valider")))
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        Dim ds As New dsSociete0
        Call New claAppSociete(F.Bag).Fill_Detail_Societe(ds, New dsMetaData0, l_Id)
        Assert.Equal(CInt(eSchemaTypeRelation.Fournisseur), CInt(ds.crmd_societe(0).id_type_relation))
        ' Besides the database, the main form's société list must also show the new relation type
        ' for this id.
        Assert.Equal(CInt(eSchemaTypeRelation.Fournisseur), CInt(F.Main.ds_ListeSociete.crmd_societe.FindByid_societe(l_Id).id_type_relation))
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Le bouton des doublons d'une nouvelle société : les sociétés phonétiquement proches, dont l'une
    ' est ouverte à la place de la création.
    <Fact>
    Public Sub Doublon_Ouvert_A_La_Place_De_La_Creation()
        ' The existing société "Tuilerie Marchand" must be offered as a duplicate of "Tuileries
        ' Marchan" typed below.
        Dim l_Id As Integer = f_Societe("Tuilerie Marchand")
        F.Main.Societe_Charger_Liste()
        Dim frm As ReflexClient.frmDetailSociete = Nothing
        F.Sans_Message(Sub()
                           F.Main.Societe_Nouveau(eSchemaTypeRelation.Prospect, 0)
                           frm = ReflexClient.frmDetailSociete.DefInstance
                           f_Saisir(frm, "txt_Societe", "Tuileries Marchan")
                           ' The duplicates button opens frmDialogSocieteDoublon with the sociétés
                           ' that sound like the typed name.
                           Cliquer(frm, "btn_Doublons")
                       End Sub, Function(p_Form)
                                    If Not TypeOf p_Form Is ReflexClient.frmDialogSocieteDoublon Then Return False
                                    Choisir_Ligne(p_Form, "gri_ListeSociete", "id_societe", l_Id)
                                    ' Ouvrir loads the chosen société into the form in place of
                                    ' the one being created.
                                    Cliquer(p_Form, "btn_Ouvrir")
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        ' The form's dataset now holds the existing id and its stored name, not the typed one.
        Assert.Equal(l_Id, CType(Champ(frm, "ds_DetailSociete"), dsSociete0).crmd_societe(0).id_societe)
        Assert.Equal("Tuilerie Marchand", CType(Champ(frm, "_txt_Societe"), CalreVo.Controls.VSTextBox).BoxText)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' La règle des doublons : un nom qui ne partage qu'un mot soundex (rang sous 3) n'est pas retenu ;
    ' sans doublon, le bouton le dit et la création continue.
    <Fact>
    Public Sub Doublon_Sous_Le_Rang_3_Non_Retenu()
        ' The dialog is built and configured directly, without the société form, so its filtering
        ' can be checked on its own.
        Dim l_Dialogue As New ReflexClient.frmDialogSocieteDoublon
        l_Dialogue.Formulaire_Initialiser(F.Bag)
        ' It searches the main form's société list.
        l_Dialogue.ds_ListeSociete = F.Main.ds_ListeSociete
        l_Dialogue._Lib_societe_ref = "Meunerie Petit"
        ' Formulaire_Configurer returns True here because it finds rows to show.
        Assert.True(l_Dialogue.Formulaire_Configurer())
        Dim l_Vue As DataView = Vue(l_Dialogue, "gri_ListeSociete")
        ' The first row has the reference name itself.
        Assert.Equal("Meunerie Petit", l_Vue(0)("lib_societe"))
        ' Every row kept has a rank of at least 3; names that share only one soundex word are
        ' dropped.
        Assert.True(l_Vue.Cast(Of DataRowView).All(Function(v) CInt(v("rang")) >= 3))
        l_Dialogue._Lib_societe_ref = "Boulangerie Pettit"
        ' With "Boulangerie Pettit" no société reaches rank 3, so Formulaire_Configurer returns
        ' False, the case where the button says so and the creation goes on.
        Assert.False(l_Dialogue.Formulaire_Configurer())
        ' The dialog was created here, so it is disposed here.
        l_Dialogue.Dispose()
    End Sub

    ' Le type choisi dans une autre famille (bouton de la barre du sélecteur) devient celui de l'action.
    <Fact>
    Public Sub Type_Action_Choisi_Dans_Une_Autre_Famille()
        Dim frm As ReflexClient.frmDetailAction = Nothing
        F.Sans_Message(Sub()
                           F.Main.Action_Nouveau(0, 0, 0, 0)
                           frm = ReflexClient.frmDetailAction.DefInstance
                       End Sub, Function(p_Form)
                                    If Not TypeOf p_Form Is ReflexClient.frmPickerTypeAction Then Return False
                                    ' ToolBarButton has no click method, so the toolbar's
                                    ' protected OnButtonClick is called through reflection with
                                    ' the second button, Buttons(1).
                                    Dim l_Barre As ToolBar = CType(Champ(p_Form, "_bar_ChoixAction"), ToolBar)
                                    GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Barre, {New ToolBarButtonClickEventArgs(l_Barre.Buttons(1))})
                                    ' After the switch, the emitted grid holds only type 3, the
                                    ' one added in family 2 by the constructor.
                                    Assert.Equal({3}, Vue(p_Form, "gri_Emis").Cast(Of DataRowView).Select(Function(v) CInt(v("id_type_action"))).ToArray)
                                    ' The double-click chooses that type and returns True, which
                                    ' closes the handling of this picker.
                                    Return f_Type_Action(p_Form)
                                End Function)
        Assert.Empty(F.Messages)
        ' Read from the form's own dataset: the action has not been saved, so only the values set
        ' by the picker are checked.
        Dim l_Row As dsAction0.crmd_actionRow = CType(Champ(frm, "ds_DetailAction"), dsAction0).crmd_action(0)
        Assert.Equal(3, CInt(l_Row.id_type_action))
        Assert.Equal(2, CInt(l_Row.id_famille_action))
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' Copier, couper, coller et tout sélectionner du menu Edition de la fiche : sur le champ actif.
    <Fact>
    Public Sub Edition_Copier_Coller_Entre_Deux_Champs()
        Dim frm As ReflexClient.frmDetailSociete = Nothing
        Dim l_Ville As CalreVo.Controls.VSTextBox = Nothing
        F.Sans_Message(Sub()
                           F.Main.Societe_Nouveau(eSchemaTypeRelation.Prospect, 0)
                           frm = ReflexClient.frmDetailSociete.DefInstance
                           f_Saisir(frm, "txt_Societe", "Vergers Roche")
                           ' Select all and copy work on the société name, the last field filled.
                           Cliquer(frm, "mnu_SelectionnerTout")
                           Cliquer(frm, "mnu_Copier")
                           ' Filling the city field with an empty string makes it the active
                           ' field, and f_Saisir returns its control for the check below.
                           l_Ville = f_Saisir(frm, "txt_Ville", "")
                           ' The paste goes into the active field, so the city gets "Vergers
                           ' Roche".
                           Cliquer(frm, "mnu_Coller")
                       End Sub)
        Assert.Empty(F.Messages)
        Assert.Equal("Vergers Roche", l_Ville.BoxText)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Le sélecteur de société ouvert sans type imposé (comme par la fiche contact) rend ses coches
    ' au suivant : décochée puis recochée, la case des suspects revient comme on l'a laissée.
    <Fact>
    Public Sub Picker_Societe_Sans_Type_Garde_Ses_Coches()
        ' Two passes: the first expects the box checked (Not False) and unchecks it; the second
        ' expects it unchecked (Not True), carried over from the first picker, then checks it
        ' again.
        For Each l_Coche As Boolean In {False, True}
            ' The picker gets the main form's société list and no imposed type, as when it is
            ' opened from the contact form.
            Using l_Picker As New ReflexClient.frmPickerSociete With {.ds_ListeSociete = F.Main.ds_ListeSociete}
                l_Picker.Formulaire_Configurer()
                Dim l_Suspects As CheckBox = CType(Champ(l_Picker, "_chk_Suspects"), CheckBox)
                Assert.Equal(Not l_Coche, l_Suspects.Checked)
                l_Suspects.Checked = l_Coche
                ' The picker is shown and closed so its closing code runs; Using then disposes it
                ' before the next pass.
                l_Picker.Show()
                l_Picker.Close()
            End Using
        Next
    End Sub

End Class
