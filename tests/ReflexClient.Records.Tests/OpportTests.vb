' Drives the opportunity screens of the main window on the shared ProgrammeFixture database. The
' constructor resets the main window's current screen for every test, and only the first instance
' in the process seeds a sales scenario with two steps, a closing reason, a product, an interest
' level, a competition level, a client company and a competitor company. Each test either writes
' an opportunity through claAppOpport and selects its row in the main list
' (f_Opport_Dans_La_Liste), or also opens its form (f_Dans_La_Fiche). Modal dialogs are answered
' by the callback given to F.Sans_Message, and f_Dialogue builds such callbacks. Results are read
' back through the application layer classes and from F.Main's list datasets, and Dispose restores
' the screen field.
Imports System.Reflection

''' <summary>
''' Les opportunités depuis la fenêtre principale (frmDetailOpport et ses dialogues), sur la base du
''' ProgrammeFixture, avec un scénario de vente de deux étapes et les listes que ses dialogues demandent.
''' </summary>
<Collection("Programme")>
Public Class OpportTests
    Implements IDisposable

    Private ReadOnly F As ProgrammeFixture
    ''' <summary>
    ''' Shared across instances, so the reference rows and the two companies are inserted once per
    ''' process; later instances return right after the screen reset.
    ''' </summary>
    Private Shared s_Parametres As Boolean
    ''' <summary>
    ''' Reflection handle on frmMain's private _EcranCourant field, used by the constructor to save
    ''' and set it and by Dispose to restore it.
    ''' </summary>
    Private Shared ReadOnly s_EcranCourant As FieldInfo = GetType(ReflexClient.frmMain).GetField("_EcranCourant", BindingFlags.NonPublic Or BindingFlags.Instance)
    ''' <summary>
    ''' Value of the main window's current screen before this test, written back in Dispose so the
    ''' next test in the "Programme" collection finds the fixture unchanged.
    ''' </summary>
    Private ReadOnly _EcranCourant As Object

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
        ' Aucun écran choisi, comme Formulaire_Configurer le pose au chargement : le menu Aller à change d'écran.
        ' L'état de la fixture est rendu à la fin du test.
        _EcranCourant = s_EcranCourant.GetValue(F.Main)
        ' The -1 is passed as a Short because FieldInfo.SetValue does not convert an Integer to
        ' the field's type and would throw.
        s_EcranCourant.SetValue(F.Main, CShort(-1))
        ' Only the seeding is skipped here; the screen reset above has already run for this
        ' instance.
        If s_Parametres Then Return
        s_Parametres = True
        ' Ce que l'administration saisit : un scénario et ses deux étapes, un motif de clôture, un produit,
        ' un niveau d'intérêt et un de concurrence
        claListeTest.Ajouter_Ligne("crmp_scenario_vent", 1, Sub(r, c) If c.ColumnName = "lib_scenario_vente" Then r(c) = "Standard")
        ' Each step id gets a step row whose num_ordre equals its id and a detail row tying it to
        ' scenario 1, so step 1 comes first and becomes the current step of a new opportunity, and
        ' step 2 carries the label "Etape 2".
        For Each l_Etape As Integer In {1, 2}
            claListeTest.Ajouter_Ligne("crmp_etape_vente", l_Etape, Sub(r, c)
                                                                       If c.ColumnName = "lib_etape_vente" Then r(c) = "Etape " & l_Etape
                                                                       If c.ColumnName = "num_ordre" Then r(c) = l_Etape
                                                                   End Sub)
            claListeTest.Ajouter_Ligne("crmp_scenario_det", l_Etape, Sub(r, c)
                                                                        If c.ColumnName = "id_scenario_vente" Then r(c) = 1
                                                                        If c.ColumnName = "id_etape_vente" Then r(c) = l_Etape
                                                                    End Sub)
        Next
        ' Each of these four rows gets id 1, the value the closing test expects in
        ' id_motif_cloture. The dialog tests pick the rows by their labels "Signée", "Meule",
        ' "Fort" and "Sérieux".
        claListeTest.Ajouter_Ligne("crmp_motif_cloture", 1, Sub(r, c) If c.ColumnName = "lib_motif_cloture" Then r(c) = "Signée")
        claListeTest.Ajouter_Ligne("crmp_produit_serv", 1, Sub(r, c) If c.ColumnName = "lib_produit_serv" Then r(c) = "Meule")
        claListeTest.Ajouter_Ligne("crmp_niv_interet", 1, Sub(r, c) If c.ColumnName = "lib_niv_interet" Then r(c) = "Fort")
        claListeTest.Ajouter_Ligne("crmp_niv_concur", 1, Sub(r, c) If c.ColumnName = "lib_niv_concur" Then r(c) = "Sérieux")
        ' Une cliente et une concurrente, dans la liste des sociétés de la fenêtre principale
        Dim l_Societe As New claAppSociete(F.Bag), l_ds As New dsSociete0, l_dsMeta As New dsMetaData0
        ' "Minoterie Roux" (client) is the company of every opportunity written here. "Farines
        ' Blanc" (competitor) is the one the company picker chooses in f_Dialogue and the one used
        ' as partner and competitor.
        For Each l_Nom As String In {"Minoterie Roux", "Farines Blanc"}
            l_Societe.New_Detail_Societe(l_ds, l_dsMeta)
            l_ds.crmd_societe(0).lib_societe = l_Nom
            l_ds.crmd_societe(0).id_type_relation = If(l_Nom = "Minoterie Roux", eSchemaTypeRelation.Client, eSchemaTypeRelation.Concurrent)
            Assert.True(l_Societe.Add_Detail_Societe(l_ds, l_dsMeta), l_Societe.ErrorMsg)
        Next
        ' Reloading the main company list puts both new companies into ds_ListeSociete, which the
        ' tests query with Select("lib_societe = ...")(0).
        F.Main.Societe_Charger_Liste()
        ' Les listes rechargées comme au login
        F.Recharger_Listes()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Puts back the value saved in the constructor, whatever the test did to the current
        ' screen.
        s_EcranCourant.SetValue(F.Main, _EcranCourant)
    End Sub

    ''' <summary>Le bouton de droite (« ... ») d'un champ à choix.</summary>
    Private Shared Sub Bouton_Droit(ByVal p_Form As Form, ByVal p_Champ As String)
        ' p_Champ is given without its leading underscore, which is added here before the control
        ' is looked up.
        Dim l_Box As Object = Champ(p_Form, "_" & p_Champ)
        ' The "..." button is VSBox's private __Rbtn field, reached by reflection and clicked.
        CType(GetType(CalreVo.Controls.VSBox).GetField("__Rbtn", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(l_Box), Button).PerformClick()
    End Sub

    Private Shared Sub Choisir(ByVal p_Form As Form, ByVal p_Champ As String, ByVal p_Texte As String)
        Dim l_Box As CalreVo.Controls.VSComboBox = CType(Champ(p_Form, "_" & p_Champ), CalreVo.Controls.VSComboBox)
        l_Box.SelectedIndex = l_Box.GetIndexOf(p_Texte)
    End Sub

    Private Shared Sub Saisir(ByVal p_Form As Form, ByVal p_Champ As String, ByVal p_Texte As String)
        Dim l_Box As CalreVo.Controls.VSTextBox = CType(Champ(p_Form, "_" & p_Champ), CalreVo.Controls.VSTextBox)
        ' The box is focused, then the text goes into the inner TextBox held in the private
        ' __TextBox field rather than through the BoxText setter used elsewhere in these tests.
        l_Box.Select()
        ' Ce que la frappe met dans la zone de texte de la boîte
        CType(GetType(CalreVo.Controls.VSTextBox).GetField("__TextBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(l_Box), TextBox).Text = p_Texte
    End Sub

    ''' <summary>Le sélecteur de société : la société cherchée par son nom, sa ligne choisie (la société interne vient en tête), OK.</summary>
    Private Shared Function f_Choisir_Societe(ByVal p_Form As Form, ByVal p_Nom As String) As Boolean
        ' False for any other form lets the caller's callback pass it on; only the company picker
        ' is handled here.
        If Not TypeOf p_Form Is ReflexClient.frmPickerSociete Then Return False
        ' Only the first word of the name is searched, e.g. "Farines Blanc" searches "Farines".
        ' The row is then chosen by the full name in lib_societe.
        CType(Champ(p_Form, "_txt_Rechercher"), CalreVo.Controls.VSTextBox).BoxText = p_Nom.Split(" "c)(0)
        CType(Champ(p_Form, "_btn_Rechercher"), Button).PerformClick()
        Choisir_Ligne(p_Form, "gri_ListeSociete", "lib_societe", p_Nom)
        CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
        Return True
    End Function

    ''' <summary>Une opportunité de la cliente écrite par l'AppLayer, la liste des opportunités rechargée et sa ligne choisie.</summary>
    Private Function f_Opport_Dans_La_Liste(ByVal p_Objet As String, Optional ByVal p_Priorite As Byte = 1) As Integer
        ' Writes the opportunity directly through the application layer on scenario 1 for the
        ' client company. The default priority 1 can be raised by the caller, as the deletion test
        ' does with 2.
        Dim l_App As New claAppOpport(F.Bag), ds As New dsOpport0
        l_App.New_Detail_Opport(ds)
        ds.crmd_opport_info(0).objet = p_Objet
        ' Select(...)(0) throws if the client is absent from the main company list, which the
        ' constructor's Societe_Charger_Liste ensures it is not.
        ds.crmd_opport_info(0).id_societe = CType(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = 'Minoterie Roux'")(0), dsSociete1.crmd_societeRow).id_societe
        ds.crmd_opport_info(0).id_scenario_vente = 1
        ds.crmd_opport_info(0).id_priorite = p_Priorite
        ' After a successful Add_Detail_Opport, the row's id_opport is the id used to select the
        ' line and returned to the caller.
        Assert.True(l_App.Add_Detail_Opport(ds), l_App.ErrorMsg)
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerOpportunites")
                           ' La vue « toutes », toutes priorités, comme le programme la restaure sans préférences gardées
                           Champ(F.Main, "_cbo_VoirOpport").SelectedIndex = 0
                           For Each l_Priorite As String In {"Bas", "Normal", "Haut"}
                               Champ(F.Main, "_chk_FiltreOpport_" & l_Priorite).Checked = True
                           Next
                           ' The reload runs after the filters are set, so the grid is built with
                           ' them.
                           F.Main.Opport_Charger_Liste()
                       End Sub)
        ' The row is selected by its id, so the menu actions that follow (Modifier, Supprimer) act
        ' on this opportunity.
        Choisir_Ligne(F.Main, "gri_ListeOpport", "id_opport", ds.crmd_opport_info(0).id_opport)
        Return ds.crmd_opport_info(0).id_opport
    End Function

    ''' <summary>La fiche de l'opportunité ouverte depuis la liste, puis p_Action ; p_Dialogue répond aux dialogues.</summary>
    Private Function f_Dans_La_Fiche(ByVal p_Objet As String, ByVal p_Action As Action(Of ReflexClient.frmDetailOpport), ByVal p_Dialogue As Func(Of Form, Boolean)) As Integer
        Dim l_Id As Integer = f_Opport_Dans_La_Liste(p_Objet)
        ' Forms already passed to p_Dialogue, so a dialog is filled only once even though
        ' Sans_Message keeps calling back while it is open.
        Dim l_Vus As New HashSet(Of Form)
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_ModifierOpport")
                           ' Checks that the form opened by Modifier holds the row selected in the
                           ' list before the test acts on it.
                           Assert.Equal(l_Id, CType(Champ(ReflexClient.frmDetailOpport.DefInstance, "ds_DetailOpport"), dsOpport0).crmd_opport_info(0).id_opport)
                           p_Action(ReflexClient.frmDetailOpport.DefInstance)
                       End Sub, Function(p_Form)
                                    ' Un dialogue déjà rempli attend celui qu'il a ouvert ; resté seul, il est fermé et compté
                                    If l_Vus.Contains(p_Form) Then Return Application.OpenForms.Cast(Of Form).Last(Function(f) f.Modal) IsNot p_Form
                                    l_Vus.Add(p_Form)
                                    ' A form seen for the first time goes to the test's own
                                    ' handler, which may return False for forms it does not
                                    ' handle.
                                    Return p_Dialogue(p_Form)
                                End Function)
        Return l_Id
    End Function

    ''' <summary>Le dialogue T rempli par p_Saisie puis validé par OK ; le sélecteur de société y choisit la concurrente.</summary>
    Private Shared Function f_Dialogue(Of T As Form)(ByVal p_Saisie As Action(Of Form)) As Func(Of Form, Boolean)
        Return Function(p_Form)
                   ' Any other form is passed to the company picker handler with the competitor's
                   ' name; that handler returns False for anything that is not the picker.
                   If Not TypeOf p_Form Is T Then Return f_Choisir_Societe(p_Form, "Farines Blanc")
                   ' Après la minuterie, qui ne revient pas tant qu'un sélecteur ouvert par la saisie attend
                   p_Form.BeginInvoke(New MethodInvoker(Sub()
                                                            ' The test's input runs first, then OK closes the
                                                            ' dialog.
                                                            p_Saisie(p_Form)
                                                            CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
                                                        End Sub))
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub Opport_Nouvelle_Enregistree_Par_Sa_Fiche()
        Dim frm As ReflexClient.frmDetailOpport = Nothing
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_NouveauOpport")
                           frm = ReflexClient.frmDetailOpport.DefInstance
                           Saisir(frm, "txt_Objet", "Moulin neuf")
                           ' Scenario 1 is the one seeded with two steps, so saving can set a
                           ' current step.
                           CType(Champ(frm, "_cbo_scenario_vente"), CalreVo.Controls.VSComboBox).SelectedValue = 1
                           ' Opens the company picker, which the callback answers with the client
                           ' company.
                           Bouton_Droit(frm, "txt_Lib_Societe")
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, Function(p_Form) f_Choisir_Societe(p_Form, "Minoterie Roux"))
        Assert.Empty(F.Messages)
        ' The id is taken from the form's dataset after saving, and is then read back from the
        ' database.
        Dim l_Id As Integer = CType(Champ(frm, "ds_DetailOpport"), dsOpport0).crmd_opport_info(0).id_opport
        Dim ds As New dsOpport0
        Assert.Equal(eAppRetour.AppOK, New claAppOpport(F.Bag).Fill_Detail_Opport(ds, l_Id))
        Assert.Equal("Moulin neuf", ds.crmd_opport_info(0).objet)
        ' La première étape du scénario choisi est l'étape courante
        Assert.Equal(1, ds.crmd_opport_info(0).id_etape_courante)
        ' Saving from the form also puts the new opportunity into the main window's list dataset.
        Assert.NotNull(F.Main.ds_ListeOpport.crmd_opport_info.FindByid_opport(l_Id))
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    <Fact>
    Public Sub Opport_Modifiee_Depuis_La_Liste()
        Dim l_Id As Integer = f_Opport_Dans_La_Liste("Silo")
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_ModifierOpport")
                           Dim frm As ReflexClient.frmDetailOpport = ReflexClient.frmDetailOpport.DefInstance
                           Saisir(frm, "txt_Objet", "Silo à grains")
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub)
        Assert.Empty(F.Messages)
        Dim ds As New dsOpport0
        Assert.Equal(eAppRetour.AppOK, New claAppOpport(F.Bag).Fill_Detail_Opport(ds, l_Id))
        Assert.Equal("Silo à grains", ds.crmd_opport_info(0).objet)
        ' The main list row is refreshed with the new object text as well as the database row.
        Assert.Equal("Silo à grains", F.Main.ds_ListeOpport.crmd_opport_info.FindByid_opport(l_Id).objet)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    <Fact>
    Public Sub Opport_Supprimee_Depuis_La_Liste()
        ' Haute priorité : en tête de liste (la grille de Mono perd sa ligne courante quand la dernière ligne, courante, quitte la vue)
        Dim l_Id As Integer = f_Opport_Dans_La_Liste("Meules", 2)
        ' The deletion confirmation is answered by f_Oui.
        F.Sans_Message(Sub() Cliquer(F.Main, "mnu_SupprimerOpport"), AddressOf f_Oui)
        Assert.Empty(F.Messages)
        Dim ds As New dsOpport0
        Assert.Equal(eAppRetour.AppOK, New claAppOpport(F.Bag).Fill_Detail_Opport(ds, l_Id))
        ' Deletion marks the row as cancelled rather than removing it: it still reads back with
        ' AppOK, with annule set.
        Assert.True(ds.crmd_opport_info(0).annule)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    ' La recherche de la liste : le début de l'objet, puis « #n° ».
    <Fact>
    Public Sub Opport_Recherchee_Dans_La_Liste()
        Dim l_Id As Integer = f_Opport_Dans_La_Liste("Broyeur")
        Dim l_Vue As DataView = Nothing
        F.Sans_Message(Sub()
                           ' The lowercase prefix "broy" must still find "Broyeur".
                           CType(Champ(F.Main, "_txt_RechercherOpport"), CalreVo.Controls.VSTextBox).BoxText = "broy"
                           CType(Champ(F.Main, "_btn_RechercherOpport"), Button).PerformClick()
                           l_Vue = CType(CType(Champ(F.Main, "_gri_ListeOpport"), CalreVo.Controls.VSDataGrid).DataSource, DataView)
                           Assert.Equal({l_Id}, l_Vue.Cast(Of DataRowView).Select(Function(v) CInt(v("id_opport"))).ToArray)
                           ' "#" followed by the id searches by number rather than by object text.
                           CType(Champ(F.Main, "_txt_RechercherOpport"), CalreVo.Controls.VSTextBox).BoxText = "#" & l_Id
                           CType(Champ(F.Main, "_btn_RechercherOpport"), Button).PerformClick()
                           Assert.Equal({l_Id}, l_Vue.Cast(Of DataRowView).Select(Function(v) CInt(v("id_opport"))).ToArray)
                           CType(Champ(F.Main, "_btn_InitRechercherOpport"), Button).PerformClick()
                       End Sub)
        Assert.Empty(F.Messages)
        ' After the search is reset the view must show more than the single match.
        Assert.True(l_Vue.Count > 1)
    End Sub

    ' Le sélecteur d'opportunités d'une nouvelle action : l'opportunité cherchée y donne aussi la société à l'action,
    ' et l'action enregistrée empêche la suppression de l'opportunité.
    <Fact>
    Public Sub Opport_Choisie_Pour_Une_Action()
        Dim l_Id As Integer = f_Opport_Dans_La_Liste("Convoyeur")
        Dim frm As ReflexClient.frmDetailAction = Nothing
        F.Sans_Message(Sub()
                           ' Opens a new action form through the main window; the callbacks below
                           ' answer the type-of-action picker and the opportunity picker.
                           F.Main.Action_Nouveau(0, 0, 0, 0)
                           frm = ReflexClient.frmDetailAction.DefInstance
                           Bouton_Droit(frm, "txt_Lib_opport")
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, Function(p_Form)
                                    If TypeOf p_Form Is ReflexClient.frmPickerTypeAction Then
                                        ' The type-of-action picker is answered by invoking its
                                        ' private gri_emis_DoubleClick handler with null
                                        ' arguments, as a double click on its grid.
                                        p_Form.GetType.GetMethod("gri_emis_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p_Form, {Nothing, Nothing})
                                        Return True
                                    End If
                                    If Not TypeOf p_Form Is ReflexClient.frmPickerOpport Then Return False
                                    CType(Champ(p_Form, "_txt_Rechercher"), CalreVo.Controls.VSTextBox).BoxText = "Convoy"
                                    CType(Champ(p_Form, "_btn_Rechercher"), Button).PerformClick()
                                    ' Within the search results the row is chosen by id, since
                                    ' other opportunities may share the prefix.
                                    Choisir_Ligne(p_Form, "gri_ListeOpport", "id_opport", l_Id)
                                    CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
                                    Return True
                                End Function)
        Assert.Empty(F.Messages)
        Dim l_Action As dsAction0.crmd_actionRow = CType(Champ(frm, "ds_DetailAction"), dsAction0).crmd_action(0)
        Assert.Equal(l_Id, l_Action.id_opport)
        Assert.Equal("Convoyeur", CType(Champ(frm, "_txt_Lib_opport"), CalreVo.Controls.VSTextBox).BoxText)
        ' Choosing the opportunity also sets the action's company to the opportunity's company.
        Assert.Equal(CType(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = 'Minoterie Roux'")(0), dsSociete1.crmd_societeRow).id_societe, l_Action.id_societe)
        ' L'action enregistrée retient l'opportunité, qui ne peut plus être supprimée
        Dim ds As New dsAction0
        ' Reads the saved action back from the database to check that the link was written, not
        ' just held by the form.
        Call New claAppAction(F.Bag, eSchemaContexteAction.utilisateur).Fill_Detail_Action(ds, l_Action.id_action)
        Assert.Equal(l_Id, ds.crmd_action(0).id_opport)
        Dim l_App As New claAppOpport(F.Bag)
        ' Removal is refused while an action refers to the opportunity, and the message names the
        ' count of linked actions.
        Assert.False(l_App.Remove_opport(l_Id))
        Assert.Contains("1 Action", l_App.ErrorMsg)
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' Les règles de la création : une société et un scénario qui a des étapes, sans quoi rien n'est écrit.
    <Fact>
    Public Sub Opport_Refusee_Sans_Societe_Ni_Scenario()
        Dim l_App As New claAppOpport(F.Bag), ds As New dsOpport0
        l_App.New_Detail_Opport(ds)
        ds.crmd_opport_info(0).id_scenario_vente = 1
        ' The scenario is set but no company is, so the first refusal must come from the company
        ' check.
        Assert.False(l_App.Add_Detail_Opport(ds))
        Assert.Contains("société", l_App.ErrorMsg)
        ds.crmd_opport_info(0).id_societe = CType(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = 'Minoterie Roux'")(0), dsSociete1.crmd_societeRow).id_societe
        ' The company is now valid and the scenario id is 0, so the second refusal must come from
        ' the scenario check.
        ds.crmd_opport_info(0).id_scenario_vente = 0
        Assert.False(l_App.Add_Detail_Opport(ds))
        Assert.Contains("scénario", l_App.ErrorMsg)
        ' Neither attempt wrote a row: looking up the row's id finds nothing.
        Assert.Equal(eAppRetour.AppNoData, l_App.Fill_Detail_Opport(New dsOpport0, ds.crmd_opport_info(0).id_opport))
    End Sub

    ' Les règles de la concurrence : ni la société de l'opportunité, ni une société déjà partenaire.
    <Fact>
    Public Sub Opport_Concurrent_Refuse()
        Dim l_Id As Integer = f_Opport_Dans_La_Liste("Cribleur")
        Dim l_Part As New claAppOpportPart(1, 1), dsPart As New dsOpportPart0
        l_Part.New_Detail_Opport_Part(dsPart, l_Id)
        dsPart.crmd_opport_part(0).id_societe = CType(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = 'Farines Blanc'")(0), dsSociete1.crmd_societeRow).id_societe
        ' The competitor company is added as a partner first, so the competitor check below sees
        ' it.
        Assert.True(l_Part.Add_Detail_Opport_Part(dsPart), l_Part.ErrorMsg)
        Dim l_Conc As New claAppOpportConc(1, 1), dsConc As New dsOpportConc0
        ' Two refusals: the opportunity's own company, and the company already a partner.
        For Each l_Societe As String In {"Minoterie Roux", "Farines Blanc"}
            l_Conc.New_Detail_opport_conc(dsConc, l_Id)
            dsConc.crmd_opport_conc(0).id_niv_concur = 1
            dsConc.crmd_opport_conc(0).id_societe = CType(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = '" & l_Societe & "'")(0), dsSociete1.crmd_societeRow).id_societe
            Assert.False(l_Conc.Add_Detail_opport_conc(dsConc), l_Societe)
            Assert.NotEmpty(l_Conc.ErrorMsg)
        Next
        Dim ds As New dsOpportConc1
        l_Conc.Fill_Liste_Opport_Conc(ds, l_Id)
        ' No competitor row was written for the opportunity by either attempt.
        Assert.Equal(0, ds.crmd_opport_conc.Count)
    End Sub

    ' L'étape 2 du scénario désignée courante : son dialogue s'ouvre en création, le montant saisi y est pondéré
    ' par la probabilité reprise de l'étape 1 (10 %).
    <Fact>
    Public Sub Opport_Etape_Suivante_Designee_Courante()
        Dim l_Id As Integer = f_Dans_La_Fiche("Bluterie", Sub(frm)
                                                              ' Step 2 is selected in the steps grid and made
                                                              ' current, which opens the step dialog where the
                                                              ' amount 12000 is typed.
                                                              Choisir_Ligne(frm, "gri_ListeOpportEtape", "id_etape_vente", 2)
                                                              Cliquer(frm, "btn_ts_EtapeVente_Courante")
                                                          End Sub, f_Dialogue(Of ReflexClient.frmDialogOpportEtape)(Sub(d) Saisir(d, "txt_Montant", "12000")))
        Assert.Empty(F.Messages)
        Dim ds As New dsOpport0
        Assert.Equal(eAppRetour.AppOK, New claAppOpport(F.Bag).Fill_Detail_Opport(ds, l_Id))
        Assert.Equal(2, ds.crmd_opport_info(0).id_etape_courante)
        Dim l_Ligne As dsOpport1.crmd_opport_infoRow = F.Main.ds_ListeOpport.crmd_opport_info.FindByid_opport(l_Id)
        Assert.Equal("Etape 2", l_Ligne.lib_etape_vente)
        ' The weighted amount is 12000 × 10 % = 1200, the probability carried over from step 1.
        Assert.Equal(1200, l_Ligne.montant_pondere)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    ' Les dates des étapes s'écrivent au format de leur colonne (« dd/MM/yy »), que leurs 55 px montrent en entier
    <Fact>
    Public Sub Opport_Etapes_Datees_Au_Format_De_Leur_Colonne()
        Dim l_Textes() As String = Nothing
        f_Dans_La_Fiche("Tamis", Sub(frm)
                                     Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(frm, "_gri_ListeOpportEtape"), CalreVo.Controls.VSDataGrid)
                                     Dim l_Col As CalreVo.Controls.VSDataGridTextBoxColumn = CType(l_Grille.TableStyles(0).GridColumnStyles("date_deb_etape"), CalreVo.Controls.VSDataGridTextBoxColumn)
                                     ' The first row of the steps grid's view, which exists
                                     ' because scenario 1 gives the opportunity its steps.
                                     Dim l_Date As Object = CType(l_Grille.DataSource, DataView)(0)("date_deb_etape")
                                     ' The expected text formats the date directly as "dd/MM/yy";
                                     ' the second is what the column itself shows.
                                     l_Textes = {CDate(l_Date).ToString("dd/MM/yy"), l_Col.FormatValue(l_Date)}
                                 End Sub, Function(p_Form) False)
        Assert.Equal(l_Textes(0), l_Textes(1))
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    <Fact>
    Public Sub Opport_Produit_Ajoute()
        Dim l_Id As Integer = f_Dans_La_Fiche("Turbine", Sub(frm) Cliquer(frm, "btn_ts_Produit_Nouveau"),
                                              f_Dialogue(Of ReflexClient.frmDialogOpportProd)(Sub(d)
                                                                                                  ' Both combos are set by label, matching the rows
                                                                                                  ' seeded in the constructor.
                                                                                                  Choisir(d, "cbo_Produit_serv", "Meule")
                                                                                                  Choisir(d, "cbo_Niv_interet", "Fort")
                                                                                              End Sub))
        Assert.Empty(F.Messages)
        Dim ds As New dsOpportProd1
        Call New claAppOpportProd(1, 1).Fill_Liste_opport_prod(ds, l_Id)
        Assert.Equal(1, ds.crmd_opport_prod.Count)
        Assert.Equal("Meule", ds.crmd_opport_prod(0).lib_produit_serv)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    <Fact>
    Public Sub Opport_Concurrent_Ajoute()
        Dim l_Id As Integer = f_Dans_La_Fiche("Tamis", Sub(frm)
                                                           ' The competitors tab is shown first, then its New
                                                           ' button opens the competitor dialog.
                                                           Cliquer(frm, "mnu_AllerConcurrents")
                                                           Cliquer(frm, "btn_ts_Concurrent_Nouveau")
                                                       End Sub, f_Dialogue(Of ReflexClient.frmDialogOpportConc)(Sub(d)
                                                                                                                    ' This "..." opens the company picker from inside
                                                                                                                    ' the dialog, and f_Dialogue's fallback picks
                                                                                                                    ' "Farines Blanc" there.
                                                                                                                    Bouton_Droit(d, "txt_Lib_Societe")
                                                                                                                    Choisir(d, "cbo_Niv_concur", "Sérieux")
                                                                                                                End Sub))
        Assert.Empty(F.Messages)
        Dim ds As New dsOpportConc1
        Call New claAppOpportConc(1, 1).Fill_Liste_Opport_Conc(ds, l_Id)
        Assert.Equal(1, ds.crmd_opport_conc.Count)
        Assert.Equal("Farines Blanc", ds.crmd_opport_conc(0).lib_societe)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    <Fact>
    Public Sub Opport_Partenaire_Ajoute()
        Dim l_Id As Integer = f_Dans_La_Fiche("Trémie", Sub(frm)
                                                            Cliquer(frm, "mnu_AllerPartenaires")
                                                            Cliquer(frm, "btn_ts_Partenaire_Nouveau")
                                                        End Sub, f_Dialogue(Of ReflexClient.frmDialogOpportPart)(Sub(d) Bouton_Droit(d, "txt_Lib_Societe")))
        Assert.Empty(F.Messages)
        Dim ds As New dsOpportPart1
        Call New claAppOpportPart(1, 1).Fill_Liste_Opport_Part(ds, l_Id)
        Assert.Equal(1, ds.crmd_opport_part.Count)
        Assert.Equal("Farines Blanc", ds.crmd_opport_part(0).lib_societe)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    ' La clôture : l'état proposé (5) et le motif choisi, écrits dans la base ; la liste ne montre plus que les ouvertes.
    <Fact>
    Public Sub Opport_Cloturee()
        ' The "..." of the state field opens the closing dialog, where the reason "Signée" is
        ' chosen before OK.
        Dim l_Id As Integer = f_Dans_La_Fiche("Crible", Sub(frm) Bouton_Droit(frm, "txt_Etat_Opport"),
                                              f_Dialogue(Of ReflexClient.frmDialogOpportCloture)(Sub(d) Choisir(d, "cbo_Motif_cloture", "Signée")))
        Assert.Empty(F.Messages)
        Dim ds As New dsOpport0
        Assert.Equal(eAppRetour.AppOK, New claAppOpport(F.Bag).Fill_Detail_Opport(ds, l_Id))
        Assert.Equal(CByte(5), ds.crmd_opport_info(0).id_etat_opport)
        Assert.Equal(CByte(1), ds.crmd_opport_info(0).id_motif_cloture)
        Dim l_Vue As DataView = CType(CType(Champ(F.Main, "_gri_ListeOpport"), CalreVo.Controls.VSDataGrid).DataSource, DataView)
        ' The closed opportunity is no longer in the main list's view.
        Assert.DoesNotContain(l_Vue.Cast(Of DataRowView), Function(v) CInt(v("id_opport")) = l_Id)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

End Class
