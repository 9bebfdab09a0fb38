''' <summary>
''' Les fiches ouvertes comme frmMain les branche (…_plug_formulaire_detail puis …_Nouveau), saisies
''' comme un utilisateur et enregistrées par leur menu Enregistrer, sur la base du ProgrammeFixture.
''' </summary>
<Collection("Programme")>
Public Class FichesTests

    Private ReadOnly F As ProgrammeFixture

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
        F.Sans_Ecran_Choisi()
    End Sub

    ' Nouvelle depuis l'écran Sociétés (Fichier > Nouveau), elle est enregistrée Suspect et sa ligne de liste le dit.
    <Fact>
    Public Sub Societe_Nouvelle_Enregistree_Par_Sa_Fiche()
        Dim frm As ReflexClient.frmDetailSociete = Nothing
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerSocietes")
                           Cliquer(F.Main, "mnu_NouveauSociete")
                           frm = ReflexClient.frmDetailSociete.DefInstance
                           f_Saisir(frm, "txt_Societe", "Tissages Durand")
                           CType(Champ(frm, "_mnu_Enregistrer"), ToolStripMenuItem).PerformClick()
                       End Sub)
        Assert.Empty(F.Messages)
        Dim ds As New dsSociete0
        Call New claAppSociete(F.Bag).Fill_Detail_Societe(ds, New dsMetaData0, CType(Champ(frm, "ds_DetailSociete"), dsSociete0).crmd_societe(0).id_societe)
        Assert.Equal("Tissages Durand", ds.crmd_societe(0).lib_societe)
        Assert.Equal(CByte(eSchemaTypeRelation.Suspect), ds.crmd_societe(0).id_type_relation)
        Assert.Equal("Suspect", F.Main.ds_ListeSociete.crmd_societe.FindByid_societe(ds.crmd_societe(0).id_societe).lib_type_relation)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Le nom saisi ressemble (soundex de claSoundex) à une société de la liste : il passe au rouge.
    <Fact>
    Public Sub Societe_Homonyme_Signalee_A_La_Saisie()
        Dim l_Box As CalreVo.Controls.VSTextBox = Nothing
        F.Sans_Message(Sub()
                           F.Main.Societe_Nouveau(eSchemaTypeRelation.Prospect, 0)
                           l_Box = f_Saisir(ReflexClient.frmDetailSociete.DefInstance, "txt_Societe", "Meuneries Peti")
                           Assert.True(ReflexClient.frmDetailSociete.DefInstance.SelectNextControl(l_Box, True, True, True, True)) ' le focus quitte le champ, qui est validé
                       End Sub)
        Assert.Equal(Drawing.Color.Red, l_Box.BoxForeColor)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    <Fact>
    Public Sub Contact_Nouveau_Enregistre_Par_Sa_Fiche()
        Dim frm As ReflexClient.frmDetailContact = Nothing
        F.Sans_Message(Sub()
                           F.Main.Contact_Nouveau(0, 0, "")
                           frm = ReflexClient.frmDetailContact.DefInstance
                           f_Saisir(frm, "txt_Nom", "Durand")
                           CType(Champ(frm, "_mnu_Enregistrer"), ToolStripMenuItem).PerformClick()
                       End Sub)
        Assert.Empty(F.Messages)
        Dim ds As New dsContact0
        Call New claAppContact(F.Bag).Fill_Detail_Contact(ds, New dsMetaData0, CType(Champ(frm, "ds_DetailContact"), dsContact0).crmd_contact(0).id_contact)
        Assert.Equal("Durand", ds.crmd_contact(0).nom)
        ReflexClient.frmDetailContact.UnloadDefInstance()
    End Sub

    ' Le choix du type d'action qu'une nouvelle action ouvre : double-clic sur le premier type émis.
    Private Shared Function f_Choisir_Type(ByVal p_Form As Form) As Boolean
        If Not TypeOf p_Form Is ReflexClient.frmPickerTypeAction Then Return False
        p_Form.GetType.GetMethod("gri_emis_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p_Form, {Nothing, Nothing})
        Return True
    End Function

    <Fact>
    Public Sub Action_Nouvelle_Enregistree_Par_Sa_Fiche()
        Dim frm As ReflexClient.frmDetailAction = Nothing
        F.Sans_Message(Sub()
                           F.Main.Action_Nouveau(0, 0, 0, 0)
                           frm = ReflexClient.frmDetailAction.DefInstance
                           f_Saisir(frm, "txt_Objet", "Rappeler M. Durand")
                           CType(Champ(frm, "_mnu_Enregistrer"), ToolStripMenuItem).PerformClick()
                       End Sub, Function(p_Form) f_Choisir_Type(p_Form))
        Assert.Empty(F.Messages)
        Dim ds As New dsAction0
        Call New claAppAction(F.Bag, eSchemaContexteAction.utilisateur).Fill_Detail_Action(ds, CType(Champ(frm, "ds_DetailAction"), dsAction0).crmd_action(0).id_action)
        Assert.Equal("Rappeler M. Durand", ds.crmd_action(0).objet)
        ' La page d'accueil, rechargée par la fiche, tient la nouvelle action de l'utilisateur
        Assert.NotNull(F.Main.ds_ListeAction_Accueil.crmd_action.FindByid_action(ds.crmd_action(0).id_action))
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' Renommée par sa fiche, une société qui a une action : la page d'accueil de la fenêtre principale, rechargée, montre
    ' l'action sous le nouveau nom.
    <Fact>
    Public Sub Societe_Renommee_Dans_Les_Actions_De_L_Accueil()
        Dim l_App As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = "Corderie Roy"
        ds.crmd_societe(0).id_type_relation = eSchemaTypeRelation.Client
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        Dim l_Id As Integer = ds.crmd_societe(0).id_societe
        Dim l_Action As New claAppAction(F.Bag, eSchemaContexteAction.utilisateur), dsAction As New dsAction0
        l_Action.New_Detail_Action(dsAction)
        With dsAction.crmd_action(0)
            .id_societe = l_Id
            .id_type_action = 1
            .id_user_action = 1
            .objet = "Livrer les cordes"
            .date_action = Today
            .date_echeance = Today.AddDays(1)
        End With
        Assert.True(l_Action.Add_Detail_Action(dsAction), l_Action.ErrorMsg)
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerSocietes")
                           Champ(F.Main, "_cbo_VoirSociete").SelectedIndex = 0
                           CType(Champ(F.Main, "_txt_RechercherSociete"), CalreVo.Controls.VSTextBox).BoxText = ""
                           CType(Champ(F.Main, "_chk_FiltreSociete_Clients"), CheckBox).Checked = True
                           F.Main.Societe_Charger_Liste()
                           Choisir_Ligne(F.Main, "gri_ListeSociete", "id_societe", l_Id)
                           Cliquer(F.Main, "mnu_ModifierSociete")
                           f_Saisir(ReflexClient.frmDetailSociete.DefInstance, "txt_Societe", "Corderie Roy et Fils")
                           Cliquer(ReflexClient.frmDetailSociete.DefInstance, "mnu_Enregistrer")
                       End Sub)
        Assert.Empty(F.Messages)
        Assert.Equal("Corderie Roy et Fils", F.Main.ds_ListeAction_Accueil.crmd_action.FindByid_action(dsAction.crmd_action(0).id_action).lib_societe)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ' Supprimer, depuis la liste des sociétés de la fenêtre principale, la ligne choisie.
    <Fact>
    Public Sub Societe_Supprimee_Depuis_La_Liste()
        Dim l_App As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = "Filature Martin"
        ds.crmd_societe(0).id_type_relation = eSchemaTypeRelation.Client
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        Dim l_Id As Integer = ds.crmd_societe(0).id_societe
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid)
        F.Sans_Message(Sub()
                           CType(Champ(F.Main, "_mnu_AllerSocietes"), ToolStripMenuItem).PerformClick()
                           ' La vue « toutes » de tous les types de relation, quelles que soient les préférences gardées
                           Champ(F.Main, "_cbo_VoirSociete").SelectedIndex = 0
                           For Each l_Type As String In {"Suspects", "Prospects", "Clients", "Fournisseurs", "Partenaires", "Concurrents"}
                               Champ(F.Main, "_chk_FiltreSociete_" & l_Type).Checked = True
                           Next
                           F.Main.Societe_Charger_Liste()
                           Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
                           l_Grille.UnSelectAllRows()
                           l_Grille.Select(Enumerable.Range(0, l_Vue.Count).Single(Function(i) CInt(l_Vue(i)("id_societe")) = l_Id))
                           F.Main.Societe_Supprimer(l_Grille)
                       End Sub, AddressOf f_Oui)
        Assert.Empty(F.Messages)
        l_App.Fill_Detail_Societe(ds, dsMeta, l_Id)
        Assert.True(ds.crmd_societe(0).annule)
    End Sub

    ' La page Champs personnalisés de la fiche ouverte, choisie comme d'un clic : sa liste « Région ».
    Private Shared Function f_Region() As CalreVo.Controls.VSComboBox
        Dim l_Page As TabPage = CType(Champ(ReflexClient.frmDetailSociete.DefInstance, "_ong_Meta"), TabPage)
        CType(Champ(ReflexClient.frmDetailSociete.DefInstance, "_ongr_Societe"), TabControl).SelectedTab = l_Page
        Return l_Page.Controls.OfType(Of CalreVo.Controls.VSComboBox).Single
    End Function

    ' Un champ personnalisé « Région » de type Liste (liste « Régions ») : la valeur choisie sur la page Champs
    ' personnalisés et enregistrée est gardée en texte ; la fiche, cachée puis rouverte sur une autre société entre-temps,
    ' la montre à chaque ouverture, Normandie puis Bretagne.
    <Fact>
    Public Sub Champ_Liste_Montre_Sa_Valeur_A_La_Reouverture()
        claListeTest.Ajouter_Ligne("crmp_meta_list", 7, Sub(r, c) If c.ColumnName = "lib_meta_list" Then r(c) = "Régions")
        claListeTest.Ajouter_Ligne("crmp_meta_list_elt", 1, Sub(r, c) If c.ColumnName = "id_meta_list" Then r(c) = 7 Else If c.ColumnName = "lib_meta_list_elt" Then r(c) = "Bretagne")
        claListeTest.Ajouter_Ligne("crmp_meta_list_elt", 2, Sub(r, c) If c.ColumnName = "id_meta_list" Then r(c) = 7 Else If c.ColumnName = "lib_meta_list_elt" Then r(c) = "Normandie")
        claListeTest.Ajouter_Ligne("crmp_meta_champ", 4, Sub(r, c)
                                                            Dim l_Valeurs As New Dictionary(Of String, Object) From {{"id_table", eSchemaTable.crmd_societe}, {"num_champ", 4}, {"actif", True},
                                                                {"lib_champ", "Région"}, {"type_champ", eMetaTypeChamp.LISTE}, {"id_meta_list", 7}, {"ecran_num_colonne", 1}}
                                                            If l_Valeurs.ContainsKey(c.ColumnName) Then r(c) = l_Valeurs(c.ColumnName)
                                                        End Sub)
        Dim l_App As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
        For Each l_Nom As String In {"Menuiserie Petit", "Scierie Morel"}
            ds = New dsSociete0 : dsMeta = New dsMetaData0
            l_App.New_Detail_Societe(ds, dsMeta)
            ds.crmd_societe(0).lib_societe = l_Nom
            ds.crmd_societe(0).id_type_relation = eSchemaTypeRelation.Client
            Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        Next
        ReflexClient.frmDetailSociete.UnloadDefInstance() ' la fiche qu'un autre test a laissée ouverte n'a pas le champ
        ' La même fiche (fermée, elle est cachée) montre tour à tour Scierie et une société sans valeur ou avec une autre
        Dim l_Lus As New List(Of String)
        Try
            For Each l_Etape As String() In {({"Scierie Morel", "Normandie"}), ({"Menuiserie Petit", ""}), ({"Scierie Morel", "Bretagne"}),
                                              ({"Menuiserie Petit", "Normandie"}), ({"Scierie Morel", ""}), ({"Menuiserie Petit", ""}), ({"Scierie Morel", ""})}
                F.Sans_Message(Sub()
                                   Cliquer(F.Main, "mnu_AllerSocietes")
                                   ' Toutes les sociétés clientes, sans la recherche que d'autres tests laissent
                                   Champ(F.Main, "_cbo_VoirSociete").SelectedIndex = 0
                                   CType(Champ(F.Main, "_txt_RechercherSociete"), CalreVo.Controls.VSTextBox).BoxText = ""
                                   CType(Champ(F.Main, "_chk_FiltreSociete_Clients"), CheckBox).Checked = True
                                   F.Main.Societe_Charger_Liste()
                                   Choisir_Ligne(F.Main, "gri_ListeSociete", "lib_societe", l_Etape(0))
                                   Cliquer(F.Main, "mnu_ModifierSociete")
                                   Dim l_Combo As CalreVo.Controls.VSComboBox = f_Region()
                                   l_Lus.Add(l_Combo.SelectedDisplayMember)
                                   If l_Etape(1) <> "" Then
                                       l_Combo.SelectedIndex = l_Combo.GetIndexOf(l_Etape(1))
                                       Cliquer(ReflexClient.frmDetailSociete.DefInstance, "mnu_Enregistrer")
                                   End If
                                   Cliquer(ReflexClient.frmDetailSociete.DefInstance, "mnu_Quitter")
                               End Sub)
                Assert.Empty(F.Messages)
            Next
        Finally
            ReflexClient.frmDetailSociete.UnloadDefInstance()
        End Try
        ' Une société jamais renseignée montre l'élément 0 du modèle ; chaque ouverture, la région enregistrée en texte
        Assert.Equal({"<non renseigné>", "<non renseigné>", "Normandie", "<non renseigné>", "Bretagne", "Normandie", "Bretagne"}, l_Lus)
        l_App.Fill_Detail_Societe(ds, dsMeta, ds.crmd_societe(0).id_societe)
        Assert.Equal("1", dsMeta.crmd_meta_data(0).val_champ_4)
    End Sub

End Class
