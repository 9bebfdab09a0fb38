''' <summary>
''' Les actions depuis la fenêtre principale (frmDetailAction), sur la base du ProgrammeFixture.
''' </summary>
<Collection("Programme")>
Public Class ActionTests

    Private ReadOnly F As ProgrammeFixture

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
    End Sub

    ' Le choix du type d'action qu'une nouvelle action ouvre : double-clic sur le premier type émis.
    Private Shared Function f_Choisir_Type(ByVal p_Form As Form) As Boolean
        If Not TypeOf p_Form Is ReflexClient.frmPickerTypeAction Then Return False
        p_Form.GetType.GetMethod("gri_emis_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p_Form, {Nothing, Nothing})
        Return True
    End Function

    ''' <summary>« Nouveau » puis l'objet saisi et Enregistrer ; rend l'id de l'action.</summary>
    Private Function f_Nouvelle_Action(ByVal p_Objet As String) As Integer
        Dim frm As ReflexClient.frmDetailAction = Nothing
        F.Sans_Message(Sub()
                           F.Main.Action_Nouveau(0, 0, 0, 0)
                           frm = ReflexClient.frmDetailAction.DefInstance
                           f_Saisir(frm, "txt_Objet", p_Objet)
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, AddressOf f_Choisir_Type)
        Assert.Empty(F.Messages)
        Return CType(Champ(frm, "ds_DetailAction"), dsAction0).crmd_action(0).id_action
    End Function

    <Fact>
    Public Sub Deux_Actions_Nouvelles_De_Suite()
        Dim l_Premiere As Integer = f_Nouvelle_Action("Rappeler M. Roux")
        Dim l_Seconde As Integer = f_Nouvelle_Action("Envoyer le devis")
        Assert.NotEqual(l_Premiere, l_Seconde)
        Dim ds As New dsAction0
        Call New claAppAction(F.Bag, eSchemaContexteAction.utilisateur).Fill_Detail_Action(ds, l_Seconde)
        Assert.Equal("Envoyer le devis", ds.crmd_action(0).objet)
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ''' <summary>L'entrée de la liste déroulante choisie comme à la souris, puis le focus quitte la boîte.</summary>
    Private Shared Sub Choisir_Et_Quitter(ByVal p_Form As Form, ByVal p_Champ As String, ByVal p_Texte As String)
        Dim l_Box As CalreVo.Controls.VSComboBox = CType(Champ(p_Form, "_" & p_Champ), CalreVo.Controls.VSComboBox)
        l_Box.Select()
        Dim l_Liste As ComboBox = CType(GetType(CalreVo.Controls.VSComboBox).GetField("__Combo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Box), ComboBox)
        l_Liste.SelectedIndex = l_Box.GetIndexOf(p_Texte)
        Assert.True(p_Form.SelectNextControl(l_Box, True, True, True, True))
    End Sub

    ' Rouverte depuis la grille « A faire » de l'accueil, l'action reçoit une priorité puis l'état terminé, choisis
    ' dans leurs listes : enregistrée, elle garde les deux et sa date de clôture.
    <Fact>
    Public Sub Action_Rouverte_Priorite_Et_Terminee()
        Dim l_Id As Integer = f_Nouvelle_Action("Livrer les meules")
        ReflexClient.frmDetailAction.UnloadDefInstance()
        Dim frm As ReflexClient.frmDetailAction = Nothing
        Dim l_Cache As claAppCache = CType(GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global").GetField("g_AppCache").GetValue(Nothing), claAppCache)
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerAccueil")
                           Choisir_Ligne(F.Main, "gri_ListeAction_AFaire", "id_action", l_Id)
                           Cliquer(F.Main, "btn_ts_AccueilActionsAFaire_Modifier")
                           frm = ReflexClient.frmDetailAction.DefInstance
                           Assert.Equal(l_Id, CType(Champ(frm, "ds_DetailAction"), dsAction0).crmd_action(0).id_action)
                           Choisir_Et_Quitter(frm, "cbo_Priorite", l_Cache.LibFix_Priorite(2))
                           Choisir_Et_Quitter(frm, "cbo_Etat_action", l_Cache.LibFix_EtatAction(3))
                           Cliquer(frm, "mnu_Enregistrer")
                           ' Édition > Couper puis Coller dans « Créée par », en lecture seule, la laissent telle quelle
                           CType(Champ(frm, "_ongr_Action"), TabControl).SelectedTab = CType(Champ(frm, "_ong_Detail"), TabPage)
                           Dim l_Creee As CalreVo.Controls.VSTextBox = CType(Champ(frm, "_txt_recap_User_creation"), CalreVo.Controls.VSTextBox)
                           Dim l_Texte As String = l_Creee.BoxText
                           l_Creee.Select()
                           l_Creee.SelectAll()
                           Cliquer(frm, "mnu_Couper")
                           Clipboard.SetText("Presse-papiers")
                           Cliquer(frm, "mnu_Coller")
                           Assert.NotEqual("", l_Texte)
                           Assert.Equal(l_Texte, l_Creee.BoxText)
                       End Sub)
        Assert.Empty(F.Messages)
        Dim ds As New dsAction0
        Call New claAppAction(F.Bag, eSchemaContexteAction.utilisateur).Fill_Detail_Action(ds, l_Id)
        Assert.Equal(CByte(2), ds.crmd_action(0).id_priorite)
        Assert.Equal(CByte(3), ds.crmd_action(0).id_etat_action)
        Assert.Equal(Today, ds.crmd_action(0).date_cloture.Date)
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' Une autre action, supprimée depuis la grille « A faire » de l'accueil pendant que la fiche en montre une :
    ' celle de la fiche, modifiée puis enregistrée ensuite, n'est pas annulée.
    <Fact>
    Public Sub Autre_Action_Supprimee_Depuis_L_Accueil_Laisse_Celle_De_La_Fiche()
        Dim l_Autre As Integer = f_Nouvelle_Action("Goûter la farine")
        Dim l_Id As Integer = f_Nouvelle_Action("Peser les sacs")
        Dim frm As ReflexClient.frmDetailAction = ReflexClient.frmDetailAction.DefInstance
        F.Sans_Message(Sub()
                           Cliquer(F.Main, "mnu_AllerAccueil")
                           Choisir_Ligne(F.Main, "gri_ListeAction_AFaire", "id_action", l_Autre)
                           Cliquer(F.Main, "btn_ts_AccueilActionsAFaire_Supprimer")
                           f_Saisir(frm, "txt_Objet", "Peser tous les sacs")
                           Cliquer(frm, "mnu_Enregistrer")
                       End Sub, AddressOf f_Oui)
        Assert.Empty(F.Messages)
        Dim l_App As New claAppAction(F.Bag, eSchemaContexteAction.utilisateur)
        Dim ds As New dsAction0, dsAutre As New dsAction0
        l_App.Fill_Detail_Action(ds, l_Id)
        l_App.Fill_Detail_Action(dsAutre, l_Autre)
        Assert.Equal("Peser tous les sacs", ds.crmd_action(0).objet)
        Assert.False(ds.crmd_action(0).annule)
        Assert.True(dsAutre.crmd_action(0).annule)
        ReflexClient.frmDetailAction.UnloadDefInstance()
    End Sub

    ' Ouverte depuis la liste des sociétés, la fiche d'une société montre sur sa page Actions une action de chaque état
    ' coché au départ : une à faire la semaine prochaine, une en cours sans échéance.
    <Fact>
    Public Sub Actions_De_La_Societe_Listees_A_L_Ouverture_De_Sa_Fiche()
        Dim l_Societe As New claAppSociete(F.Bag), l_ds As New dsSociete0, l_dsMeta As New dsMetaData0
        l_Societe.New_Detail_Societe(l_ds, l_dsMeta)
        l_ds.crmd_societe(0).lib_societe = "Moulins Bertin"
        Assert.True(l_Societe.Add_Detail_Societe(l_ds, l_dsMeta), l_Societe.ErrorMsg)
        Dim l_Id As Integer = l_ds.crmd_societe(0).id_societe
        For Each l_Etat As Byte In {0, 1}
            Dim l_App As New claAppAction(F.Bag, eSchemaContexteAction.utilisateur), ds As New dsAction0
            l_App.New_Detail_Action(ds)
            With ds.crmd_action(0)
                .id_societe = l_Id
                .id_type_action = 1
                .id_etat_action = l_Etat
                .objet = "Moudre le lot " & l_Etat
                .date_action = Today.AddDays(7 * (1 - l_Etat))
                If l_Etat = 0 Then .date_echeance = Today.AddDays(8) Else .date_debut_encours = Today
            End With
            Assert.True(l_App.Add_Detail_Action(ds), l_App.ErrorMsg)
        Next
        ' L'écran des sociétés, choisi depuis aucun écran comme au chargement (l'état de la fixture est rendu à la fin)
        Dim l_Ecran As Reflection.FieldInfo = GetType(ReflexClient.frmMain).GetField("_EcranCourant", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim l_EcranAvant As Object = l_Ecran.GetValue(F.Main)
        l_Ecran.SetValue(F.Main, CShort(-1))
        Dim l_Vue As DataView = Nothing
        Try
            F.Sans_Message(Sub()
                               F.Main.Societe_Charger_Liste()
                               Cliquer(F.Main, "mnu_AllerSocietes")
                               Choisir_Ligne(F.Main, "gri_ListeSociete", "id_societe", l_Id)
                               Cliquer(F.Main, "mnu_ModifierSociete")
                               l_Vue = CType(CType(Champ(ReflexClient.frmDetailSociete.DefInstance, "_gri_ListeAction"), CalreVo.Controls.VSDataGrid).DataSource, DataView)
                           End Sub)
        Finally
            l_Ecran.SetValue(F.Main, l_EcranAvant)
        End Try
        Assert.Empty(F.Messages)
        Assert.Equal(l_Id, CType(Champ(ReflexClient.frmDetailSociete.DefInstance, "ds_DetailSociete"), dsSociete0).crmd_societe(0).id_societe)
        Assert.Equal({"Moudre le lot 0", "Moudre le lot 1"}, l_Vue.Cast(Of DataRowView).Select(Function(r) CStr(r("objet"))).OrderBy(Function(s) s))
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ''' <summary>
    ''' L'aperçu ouvert par p_Ouvrir, une fois peint, fermé ou, avec p_Imprimer, imprimé par son bouton et la boîte
    ''' d'impression validée ; rend le nombre de pages que p_Print a comptées.
    ''' </summary>
    Private Function f_Apercu(ByVal p_Ouvrir As Action, ByVal p_Print As Object, Optional ByVal p_Imprimer As Boolean = False) As Integer
        Dim l_Vu As Boolean
        F.Sans_Message(p_Ouvrir, Function(p_Form)
                                     If p_Imprimer AndAlso p_Form.AcceptButton IsNot Nothing Then
                                         p_Form.AcceptButton.PerformClick()
                                         Return True
                                     End If
                                     If Not TypeOf p_Form Is CalreVo.Kernel.frmPrintPreview Then Return False
                                     If l_Vu Then Return True ' attend la boîte d'impression qu'il a ouverte
                                     Application.DoEvents()
                                     l_Vu = True
                                     If Not p_Imprimer Then
                                         p_Form.Close()
                                     Else
                                         ' Après la minuterie, qui ne revient pas tant que la boîte d'impression attend
                                         Dim l_Barre As ToolBar = CType(Champ(p_Form, "_bar_Outils"), ToolBar)
                                         p_Form.BeginInvoke(New MethodInvoker(Sub() p_Form.GetType.GetMethod("bar_Outils_ButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p_Form, {l_Barre, New ToolBarButtonClickEventArgs(l_Barre.Buttons(0))})))
                                     End If
                                     Return True
                                 End Function)
        Assert.True(l_Vu)
        Return CInt(p_Print.PageNum)
    End Function

    ' L'aperçu d'une fiche action enregistrée, imprimé par son bouton, puis celui de la liste des sociétés de la
    ' fenêtre principale, imprimée ensuite par le menu : sur l'imprimante PDF par défaut, le PDF tient ce que
    ' l'aperçu montre.
    <Fact>
    Public Sub Apercu_D_Une_Fiche_Puis_De_La_Liste_Des_Societes_Imprimee()
        Poser_Impression(F)

        ' La fiche, imprimée depuis son aperçu : son titre, ses champs et le pied de page
        f_Nouvelle_Action("Visiter la minoterie")
        Dim frm As ReflexClient.frmDetailAction = ReflexClient.frmDetailAction.DefInstance
        Dim l_Travaux As Integer = f_Travaux_PDF()
        Assert.True(f_Apercu(Sub() Cliquer(frm, "mnu_Apercu"), Champ(frm, "_Win_Print"), True) > 0)
        Assert.Empty(F.Messages)
        Dim l_Texte As String = f_Texte_PDF(l_Travaux)
        For Each l_Attendu As String In {frm.Text, "Visiter la minoterie", CType(Champ(frm, "_txt_type_action"), Control).Text, "Compte rendu", "Terminé par", "ReflexClient"}
            Assert.Contains(f_Espaces(l_Attendu).Trim, l_Texte)
        Next
        ReflexClient.frmDetailAction.UnloadDefInstance()

        ' L'écran des sociétés, choisi depuis aucun écran comme au chargement (l'état de la fixture est rendu à la fin)
        Dim l_Ecran As Reflection.FieldInfo = GetType(ReflexClient.frmMain).GetField("_EcranCourant", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim l_EcranAvant As Object = l_Ecran.GetValue(F.Main)
        l_Ecran.SetValue(F.Main, CShort(-1))
        Try
            Cliquer(F.Main, "mnu_AllerSocietes")
            Assert.Equal(CShort(4), CShort(l_Ecran.GetValue(F.Main))) ' ECRAN_SOCIETES
            Dim l_Print As Object = Champ(F.Main, "_Win_Print")
            Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid)
            Assert.True(f_Apercu(Sub() Cliquer(F.Main, "mnu_Apercu"), l_Print) > 0)
            Assert.Empty(F.Messages)
            Assert.True(l_Grille.CurrentYPrint > 0) ' les lignes de la liste sont sur la page
            ' Puis imprimée par le menu, la boîte d'impression validée sur l'imprimante par défaut
            l_Texte = f_Imprimer(F, F.Main, "mnu_Imprimer")
            Assert.True(l_Print.PageNum > 0)
            For Each l_Attendu As String In f_Colonnes(F.Main, "_gri_ListeSociete").Concat({"Meunerie Petit", "ReflexClient"})
                Assert.Contains(f_Espaces(l_Attendu).Trim, l_Texte)
            Next
        Finally
            l_Ecran.SetValue(F.Main, l_EcranAvant)
        End Try
    End Sub

End Class
