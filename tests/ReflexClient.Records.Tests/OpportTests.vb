Imports System.Reflection

''' <summary>
''' Les opportunités depuis la fenêtre principale (frmDetailOpport et ses dialogues), sur la base du
''' ProgrammeFixture, avec un scénario de vente de deux étapes et un motif de clôture.
''' </summary>
<Collection("Programme")>
Public Class OpportTests
    Implements IDisposable

    Private ReadOnly F As ProgrammeFixture
    Private Shared s_Parametres As Boolean
    Private Shared ReadOnly s_EcranCourant As FieldInfo = GetType(ReflexClient.frmMain).GetField("_EcranCourant", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private ReadOnly _EcranCourant As Object

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
        ' Aucun écran choisi, comme Formulaire_Configurer le pose au chargement : le menu Aller à change d'écran.
        ' L'état de la fixture est rendu à la fin du test.
        _EcranCourant = s_EcranCourant.GetValue(F.Main)
        s_EcranCourant.SetValue(F.Main, CShort(-1))
        If s_Parametres Then Return
        s_Parametres = True
        ' Ce que l'administration saisit : un scénario, ses deux étapes, un motif de clôture, un produit
        claListeTest.Ajouter_Ligne("crmp_scenario_vent", 1, Sub(r, c) If c.ColumnName = "lib_scenario_vente" Then r(c) = "Standard")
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
        claListeTest.Ajouter_Ligne("crmp_motif_cloture", 1, Sub(r, c) If c.ColumnName = "lib_motif_cloture" Then r(c) = "Signée")
        ' Une cliente, dans la liste des sociétés de la fenêtre principale
        Dim l_Societe As New claAppSociete(F.Bag), l_ds As New dsSociete0, l_dsMeta As New dsMetaData0
        l_Societe.New_Detail_Societe(l_ds, l_dsMeta)
        l_ds.crmd_societe(0).lib_societe = "Minoterie Roux"
        l_ds.crmd_societe(0).id_type_relation = eSchemaTypeRelation.Client
        Assert.True(l_Societe.Add_Detail_Societe(l_ds, l_dsMeta), l_Societe.ErrorMsg)
        F.Main.Societe_Charger_Liste()
        ' Les listes rechargées comme au login
        Dim l_Cache As New claAppCache(1, 1, True)
        l_Cache.Fill_Listes_frontales()
        GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").SetValue(Nothing, l_Cache)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        s_EcranCourant.SetValue(F.Main, _EcranCourant)
    End Sub

    Private Shared Function Champ(ByVal p_Objet As Object, ByVal p_Nom As String) As Object
        Return p_Objet.GetType.GetField(p_Nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(p_Objet)
    End Function

    Private Shared Sub Cliquer(ByVal p_Form As Object, ByVal p_Menu As String)
        CType(Champ(p_Form, "_" & p_Menu), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>Le bouton de droite (« ... ») d'un champ à choix.</summary>
    Private Shared Sub Bouton_Droit(ByVal p_Form As Form, ByVal p_Champ As String)
        Dim l_Box As Object = Champ(p_Form, "_" & p_Champ)
        CType(GetType(CalreVo.Controls.VSBox).GetField("__Rbtn", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(l_Box), Button).PerformClick()
    End Sub

    Private Shared Sub Saisir(ByVal p_Form As Form, ByVal p_Champ As String, ByVal p_Texte As String)
        Dim l_Box As CalreVo.Controls.VSTextBox = CType(Champ(p_Form, "_" & p_Champ), CalreVo.Controls.VSTextBox)
        l_Box.Select()
        l_Box.BoxText = p_Texte
    End Sub

    ''' <summary>Un clic sur la ligne de la grille dont la colonne a la valeur donnée.</summary>
    Private Shared Function Choisir_Ligne(ByVal p_Form As Object, ByVal p_Grille As String, ByVal p_Colonne As String, ByVal p_Valeur As Object) As CalreVo.Controls.VSDataGrid
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(p_Form, "_" & p_Grille), CalreVo.Controls.VSDataGrid)
        Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
        Application.DoEvents()
        Console.WriteLine("HANDLE " & l_Grille.IsHandleCreated & l_Grille.Visible)
        Dim cc As Control = l_Grille : While cc IsNot Nothing : Console.WriteLine("  PARENT " & cc.Name & " " & cc.Visible & " " & cc.IsHandleCreated) : cc = cc.Parent : End While
        If TypeOf p_Form Is ReflexClient.frmMain Then Console.WriteLine("ECRAN " & CStr(Champ(p_Form, "_EcranCourant")))
        Console.WriteLine("FILTRE " & l_Vue.RowFilter & " / " & l_Vue.Count)
        l_Grille.UnSelectAllRows()
        l_Grille.CurrentRowIndex = Enumerable.Range(0, l_Vue.Count).Single(Function(i) l_Vue(i)(p_Colonne).Equals(p_Valeur))
        l_Grille.Select(l_Grille.CurrentRowIndex)
        Return l_Grille
    End Function

    ' Le sélecteur de société : la société cherchée par son nom, sa ligne choisie (la société interne vient en tête), puis OK.
    Private Shared Function f_Choisir_Societe(ByVal p_Form As Form) As Boolean
        Dim fi = p_Form.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fi IsNot Nothing Then Console.WriteLine("MSG: " & CStr(fi.GetValue(p_Form)))
        If Not TypeOf p_Form Is ReflexClient.frmPickerSociete Then Return False
        CType(Champ(p_Form, "_txt_Rechercher"), CalreVo.Controls.VSTextBox).BoxText = "Minoterie"
        CType(Champ(p_Form, "_btn_Rechercher"), Button).PerformClick()
        Choisir_Ligne(p_Form, "gri_ListeSociete", "lib_societe", "Minoterie Roux")
        CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
        Return True
    End Function

    ' Répond Oui à la confirmation demandée.
    Private Shared Function f_Oui(ByVal p_Form As Form) As Boolean
        Dim fi = p_Form.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fi IsNot Nothing Then Console.WriteLine("MSG: " & CStr(fi.GetValue(p_Form)))
        Dim l_Oui As Button = p_Form.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes" OrElse b.Text.Replace("&", "") = "Oui")
        If l_Oui Is Nothing Then Return False
        l_Oui.PerformClick()
        Return True
    End Function

    ''' <summary>Une opportunité de la cliente écrite par l'AppLayer, la liste des opportunités rechargée et sa ligne choisie.</summary>
    Private Function f_Opport_Dans_La_Liste(ByVal p_Objet As String) As Integer
        Dim l_App As New claAppOpport(F.Bag), ds As New dsOpport0
        l_App.New_Detail_Opport(ds)
        ds.crmd_opport_info(0).objet = p_Objet
        ds.crmd_opport_info(0).id_societe = CType(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = 'Minoterie Roux'")(0), dsSociete1.crmd_societeRow).id_societe
        ds.crmd_opport_info(0).id_scenario_vente = 1
        Assert.True(l_App.Add_Detail_Opport(ds), l_App.ErrorMsg)
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerOpportunites")
                           ' La vue « toutes », toutes priorités, comme le programme la restaure sans préférences gardées
                           Champ(F.Main, "_cbo_VoirOpport").SelectedIndex = 0
                           For Each l_Priorite As String In {"Bas", "Normal", "Haut"}
                               Champ(F.Main, "_chk_FiltreOpport_" & l_Priorite).Checked = True
                           Next
                           F.Main.Opport_Charger_Liste()
                       End Sub)
        Choisir_Ligne(F.Main, "gri_ListeOpport", "id_opport", ds.crmd_opport_info(0).id_opport)
        Return ds.crmd_opport_info(0).id_opport
    End Function

    <Fact>
    Public Sub Opport_Nouvelle_Enregistree_Par_Sa_Fiche()
        Dim frm As ReflexClient.frmDetailOpport = Nothing
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_NouveauOpport")
                           frm = ReflexClient.frmDetailOpport.DefInstance
                           Saisir(frm, "txt_Objet", "Moulin neuf")
                           CType(Champ(frm, "_cbo_scenario_vente"), CalreVo.Controls.VSComboBox).SelectedValue = 1
                           Bouton_Droit(frm, "txt_Lib_Societe")
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, AddressOf f_Choisir_Societe)
        Assert.Empty(F.Messages)
        Dim l_Id As Integer = CType(Champ(frm, "ds_DetailOpport"), dsOpport0).crmd_opport_info(0).id_opport
        Dim ds As New dsOpport0
        Assert.Equal(eAppRetour.AppOK, New claAppOpport(F.Bag).Fill_Detail_Opport(ds, l_Id))
        Assert.Equal("Moulin neuf", ds.crmd_opport_info(0).objet)
        Assert.Equal(1, ds.crmd_opport_info(0).id_etape_courante)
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
        Assert.Equal("Silo à grains", F.Main.ds_ListeOpport.crmd_opport_info.FindByid_opport(l_Id).objet)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

    <Fact>
    Public Sub Opport_Supprimee_Depuis_La_Liste()
        Dim l_Id As Integer = f_Opport_Dans_La_Liste("Meules")
        F.Sans_Message(Sub() Cliquer(F.Main, "mnu_SupprimerOpport"), AddressOf f_Oui)
        Assert.Empty(F.Messages)
        Dim ds As New dsOpport0
        Assert.Equal(eAppRetour.AppOK, New claAppOpport(F.Bag).Fill_Detail_Opport(ds, l_Id))
        Assert.True(ds.crmd_opport_info(0).annule)
        ReflexClient.frmDetailOpport.UnloadDefInstance()
    End Sub

End Class
