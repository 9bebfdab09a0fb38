Imports System.Reflection

''' <summary>
''' Les listes paramétrables : leurs fichiers de champs (xml\listechamp&lt;table&gt;_fr.xml, livrés avec le
''' programme) lus comme les couches applicatives les lisent et remplis sur la base du ProgrammeFixture,
''' puis les listes enregistrées exportées et importées depuis la fenêtre principale.
''' </summary>
<Collection("Programme")>
Public Class ListeTests

    Private ReadOnly F As ProgrammeFixture
    Private Shared ReadOnly s_Echange As String = IO.Path.Combine(IO.Path.GetTempPath(), "ListeTests.Echange_" & Guid.NewGuid.ToString("N"))

    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
        F.Sans_Ecran_Choisi()
        If F.AppLayer.UserBaseSettings.XmlManager Is Nothing Then
            ' Le fichier de réglages de la base (dossier d'échange), comme ClaAppLayer.Initialize et ClaWin1Layer le lisent
            ' (sa lecture montre la boîte des clés cachées du mot de passe retenu, que Sans_Message ferme)
            Dim l_User As ReflexClient.claWinUser = CType(GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global").GetField("g_WinUser").GetValue(Nothing), ReflexClient.claWinUser)
            F.Sans_Message(Sub() F.AppLayer.UserBaseSettings.Load_File_Of_Base(F.AppLayer.Nom_BaseClient))
            F.AppLayer.UserBaseSettings.Load_User(l_User.ID_Env, l_User.Option_CRM_Acceder)
        End If
    End Sub

    ''' <summary>
    ''' Le fichier de champs d'une table, lu comme ListeParam_Get_table_Champs le lit, avec les colonnes
    ''' par défaut d'une nouvelle liste, remplit la liste : chaque colonne cochée y est, comme
    ''' frmListe.Grille_Formatter_Colonne l'exige, et la société du fixture en sort.
    ''' </summary>
    <Theory>
    <InlineData("societe", "lib_societe")>
    <InlineData("contact", "nom_prenom")>
    <InlineData("action", "objet")>
    <InlineData("opport", "objet")>
    Public Sub Fichier_De_Champs_Remplit_La_Liste(ByVal p_Table As String, ByVal p_Colonne As String)
        Dim ds As New dsListeConfig
        ds.ReadXml(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "xml", "listechamp" & p_Table & "_fr.xml"))
        ds.dtListeChamp.TrimNames()
        Dim l_Liste As New DataSet
        Select Case p_Table
            Case "societe"
                With New claAppSociete(F.Bag)
                    .ListeParam_Init_table_Champs(ds.dtListeChamp)
                    .ListeParam_Fill_Liste(l_Liste, ds.dtListeChamp, eDemandeRequeteSQL.renvoyer_Enregistrements)
                End With
            Case "contact"
                With New claAppContact(F.Bag)
                    .ListeParam_Init_table_Champs(ds.dtListeChamp)
                    .ListeParam_Fill_Liste(l_Liste, ds.dtListeChamp, eDemandeRequeteSQL.renvoyer_Enregistrements)
                End With
            Case "action"
                With New claAppAction(F.Bag, eSchemaContexteAction.Aucun)
                    .ListeParam_Init_table_Champs(ds.dtListeChamp)
                    .ListeParam_Fill_Liste(l_Liste, ds.dtListeChamp, eDemandeRequeteSQL.renvoyer_Enregistrements)
                End With
            Case "opport"
                With New claAppOpport(F.Bag)
                    .ListeParam_Init_table_Champs(ds.dtListeChamp)
                    .ListeParam_Fill_Liste(l_Liste, ds.dtListeChamp, eDemandeRequeteSQL.renvoyer_Enregistrements)
                End With
        End Select
        Assert.Equal(1, l_Liste.Tables.Count)
        Dim l_Colonnes As DataColumnCollection = l_Liste.Tables(0).Columns
        Assert.Empty(ds.dtListeChamp.Cast(Of dsListeConfig.dtListeChampRow).Where(Function(r) r.Checked AndAlso Not l_Colonnes.Contains(r.FieldName)).Select(Function(r) r.FieldName))
        Assert.Contains(p_Colonne, l_Colonnes.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        If p_Table = "societe" Then Assert.Contains("Meunerie Petit", l_Liste.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r("lib_societe"))))
    End Sub

    ' Le droit « sociétés de mon équipe » seul, sans commercial ni équipe : la liste des sociétés se remplit.
    <Fact>
    Public Sub Liste_Des_Societes_Au_Droit_Equipe_Sans_Equipe()
        Dim l_Profil As claUserProfile = F.Bag.UserProfile
        Dim l_Roles As Long = l_Profil.Privilege.Roles, l_Com As Integer = l_Profil.Id_Commercial, l_Equipe As ArrayList = l_Profil.TabEquipeCom
        l_Profil.Privilege.Roles = claUserPrivilege.SetToRole(0, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, True)
        l_Profil.Id_Commercial = 0 : l_Profil.TabEquipeCom = New ArrayList
        Try
            Fichier_De_Champs_Remplit_La_Liste("societe", "lib_societe")
        Finally
            l_Profil.Privilege.Roles = l_Roles : l_Profil.Id_Commercial = l_Com : l_Profil.TabEquipeCom = l_Equipe
        End Try
    End Sub

    ''' <summary>
    ''' Une liste enregistrée des sociétés, exportée vers un dossier d'échange par le menu de l'écran
    ''' des sociétés (frmDialogCopieCubeListe), effacée, puis importée de ce dossier : elle revient
    ''' dans les listes de la fenêtre principale, et le dossier d'échange est retenu pour la base.
    ''' </summary>
    <Fact>
    Public Sub Liste_Enregistree_Exportee_Puis_Importee()
        F.Sans_Message(Sub() Champ_Clic(F.Main, "_mnu_AllerSocietes"))
        Dim l_Local As String = New ReflexClient.claWinListe(eSchemaTable.crmd_societe, eTypeCube.NULL, False).RepertoireSauvegardeListe
        Dim l_Fichier As String = l_Local & "\Relances.listecrmd_societe"
        IO.File.WriteAllText(l_Fichier, "[DOCUMENT]" & vbCrLf & "Version=2" & vbCrLf & "aff_general=True" & vbCrLf)
        IO.Directory.CreateDirectory(s_Echange)
        Try
            f_Copier("_mnu_ExporterListeSociete")
            Assert.True(IO.File.Exists(IO.Path.Combine(s_Echange, "Relances.listecrmd_societe")))
            IO.File.Delete(l_Fichier)
            F.Main.ListeParam_Externe_Recharger_Liste()
            Assert.DoesNotContain("Relances", f_Listes())
            f_Copier("_mnu_ImporterListeSociete")
            Assert.Contains("Relances", f_Listes())
            Assert.Equal(s_Echange, F.AppLayer.UserBaseSettings.Pref_Echange_Dossier)
        Finally
            IO.File.Delete(l_Fichier)
            IO.Directory.Delete(s_Echange, True)
            F.Main.ListeParam_Externe_Recharger_Liste()
        End Try
    End Sub

    ''' <summary>
    ''' p_Action sur une nouvelle liste des sociétés, ouverte depuis leur écran (« Nouveau » des listes) et calculée ;
    ''' les fichiers de champs (xml, que la construction copie à côté du programme) sont posés à côté de l'hôte des
    ''' tests, que le programme prend pour son dossier de démarrage, puis retirés.
    ''' </summary>
    Private Sub Avec_Nouvelle_Liste(ByVal p_Action As Action(Of ReflexClient.frmListe))
        Poser_Impression(F)
        Dim l_Xml As String = IO.Path.Combine(Application.StartupPath, "xml")
        Dim l_Poses As Boolean = Not IO.Directory.Exists(l_Xml)
        If l_Poses Then
            IO.Directory.CreateDirectory(l_Xml)
            For Each l_Fichier As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "xml"))
                IO.File.Copy(l_Fichier, IO.Path.Combine(l_Xml, IO.Path.GetFileName(l_Fichier)))
            Next
        End If
        Dim l_Liste As ReflexClient.frmListe = Nothing
        Try
            F.Sans_Message(Sub()
                               Champ_Clic(F.Main, "_mnu_AllerSocietes")
                               Champ_Clic(F.Main, "_btn_ts_ListesParam_Nouveau")
                           End Sub)
            Assert.Empty(F.Messages)
            l_Liste = Application.OpenForms.OfType(Of ReflexClient.frmListe).Single
            Cliquer(l_Liste, "mnu_ListeAfficher")
            p_Action(l_Liste)
        Finally
            If l_Liste IsNot Nothing Then l_Liste.Dispose()
            If l_Poses Then IO.Directory.Delete(l_Xml, True)
        End Try
    End Sub

    ''' <summary>
    ''' La liste imprimée sur l'imprimante PDF : son titre sur sa propre ligne, puis les colonnes que la page
    ''' montre, un en-tête replié sur ses deux lignes, et la société, que le titre ne couvre plus.
    ''' </summary>
    <Fact>
    Public Sub Liste_Imprimee_Sous_Son_Titre()
        Avec_Nouvelle_Liste(Sub(l_Liste)
                                Dim l_Lignes As String() = f_Imprimer(F, l_Liste, "mnu_Imprimer").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                                Dim l_Titre As Integer = Array.FindIndex(l_Lignes, Function(l) l.Trim = f_Espaces(l_Liste.Text).Trim)
                                Assert.True(l_Titre >= 0, String.Join(vbLf, l_Lignes))
                                For Each l_Attendu As String In f_Colonnes(l_Liste, "_gri_Liste").Concat({"Meunerie Petit", "ReflexClient"})
                                    Assert.Contains(f_Espaces(l_Attendu), String.Join(vbLf, l_Lignes.Skip(l_Titre + 1)))
                                Next
                                ' « Type de relation », plus large que sa colonne, sur ses deux lignes
                                Dim l_Entete As Integer = Array.FindIndex(l_Lignes, Function(l) l.Contains("Type de"))
                                Assert.Contains("relation", l_Lignes(l_Entete + 1))
                            End Sub)
    End Sub

    ''' <summary>
    ''' « Enregistrer sous » un nom de liste qui existe, Annuler à « remplacer ? », puis Annuler dans le dialogue
    ''' du nom montré de nouveau : l'enregistrement s'arrête là, la question n'est pas reposée.
    ''' </summary>
    <Fact>
    Public Sub Nom_Existant_Puis_Annuler_Quitte_L_Enregistrement()
        Dim l_Fichier As String = New ReflexClient.claWinListe(eSchemaTable.crmd_societe, eTypeCube.NULL, False).RepertoireSauvegardeListe & "\Tournee.listecrmd_societe"
        IO.File.WriteAllText(l_Fichier, "[DOCUMENT]" & vbCrLf & "Version=2" & vbCrLf & "aff_general=True" & vbCrLf)
        Dim l_Dialogues As Integer = 0, l_Questions As Integer = 0, l_Attente As Boolean = False
        Try
            Avec_Nouvelle_Liste(Sub(l_Liste) F.Sans_Message(Sub() Cliquer(l_Liste, "mnu_EnregistrerSous"),
                Function(l_Form)
                    If TypeOf l_Form Is ReflexClient.frmDialogNomCubeListe Then
                        If l_Attente OrElse Not l_Form.Visible Then Return True
                        l_Dialogues += 1
                        l_Attente = True
                        Dim l_Bouton As String = If(l_Dialogues = 1, "_btn_OK", "_btn_Annuler") ' le nom qui existe, puis Annuler
                        l_Form.BeginInvoke(Sub()
                                               l_Attente = False
                                               CType(Champ(l_Form, "_txt_Nom"), CalreVo.Controls.VSTextBox).BoxText = "Tournee"
                                               CType(Champ(l_Form, l_Bouton), Button).PerformClick()
                                           End Sub)
                        Return True
                    End If
                    ' « remplacer ? » : Annuler, puis Non si elle revient
                    Dim l_Reponses As String() = If(l_Questions = 0, {"Cancel", "Annuler"}, {"No", "Non"})
                    Dim l_Reponse As Button = l_Form.Controls.OfType(Of Button).FirstOrDefault(Function(b) l_Reponses.Contains(b.Text.Replace("&", "")))
                    If l_Reponse Is Nothing Then Return False
                    l_Questions += 1
                    l_Reponse.PerformClick()
                    Return True
                End Function))
            Assert.Empty(F.Messages)
            Assert.Equal(2, l_Dialogues)
            Assert.Equal(1, l_Questions)
        Finally
            IO.File.Delete(l_Fichier)
        End Try
    End Sub

    ''' <summary>
    ''' Une nouvelle liste enregistrée sous « Tournee », puis renommée sous le même nom : son fichier reste.
    ''' </summary>
    <Fact>
    Public Sub Liste_Renommee_Sous_Son_Nom_Garde_Son_Fichier()
        Dim l_Fichier As String = New ReflexClient.claWinListe(eSchemaTable.crmd_societe, eTypeCube.NULL, False).RepertoireSauvegardeListe & "\Tournee.listecrmd_societe"
        Dim l_Attente As Boolean = False
        Try
            Avec_Nouvelle_Liste(Sub(l_Liste)
                                    For Each l_Menu As String In {"mnu_EnregistrerSous", "mnu_Renommer"}
                                        F.Sans_Message(Sub() Cliquer(l_Liste, l_Menu),
                                            Function(l_Form)
                                                If Not TypeOf l_Form Is ReflexClient.frmDialogNomCubeListe Then Return False
                                                If l_Attente OrElse Not l_Form.Visible Then Return True
                                                l_Attente = True
                                                l_Form.BeginInvoke(Sub()
                                                                       l_Attente = False
                                                                       CType(Champ(l_Form, "_txt_Nom"), CalreVo.Controls.VSTextBox).BoxText = "Tournee"
                                                                       CType(Champ(l_Form, "_btn_OK"), Button).PerformClick()
                                                                   End Sub)
                                                Return True
                                            End Function)
                                        Assert.Empty(F.Messages)
                                        Assert.True(IO.File.Exists(l_Fichier), l_Menu)
                                    Next
                                End Sub)
        Finally
            IO.File.Delete(l_Fichier)
        End Try
    End Sub

    ''' <summary>
    ''' Trois sociétés dans la liste de la fenêtre principale ; la dernière, la ligne courante, supprimée, la flèche haute
    ''' (reçue comme le programme reçoit une touche : prétraitée, où le DataGrid de Mono traite les flèches, puis remise à
    ''' la grille) puis « Modifier » ouvre la première ; un clic sur la deuxième puis « Modifier » ouvre la deuxième.
    ''' </summary>
    <Fact>
    Public Sub Fleche_Ou_Clic_Apres_Suppression_De_La_Derniere_Ligne_Modifie_La_Ligne_Choisie()
        For Each l_Nom As String In {"Vitrerie Durand", "Vitrerie Martin", "Vitrerie Zola"}
            Dim l_App As New claAppSociete(F.Bag), ds As New dsSociete0, dsMeta As New dsMetaData0
            l_App.New_Detail_Societe(ds, dsMeta)
            ds.crmd_societe(0).lib_societe = l_Nom
            ds.crmd_societe(0).id_type_relation = eSchemaTypeRelation.Client
            Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)
        Next
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid)
        Dim l_Chercher As Action(Of String) = Sub(p_Texte)
                                                  Champ(F.Main, "_cbo_VoirSociete").SelectedIndex = 0
                                                  CType(Champ(F.Main, "_chk_FiltreSociete_RechercheIntelligente"), CheckBox).Checked = False
                                                  CType(Champ(F.Main, "_chk_FiltreSociete_Clients"), CheckBox).Checked = True
                                                  CType(Champ(F.Main, "_txt_RechercherSociete"), CalreVo.Controls.VSTextBox).BoxText = p_Texte
                                                  CType(Champ(F.Main, "_btn_RechercherSociete"), Button).PerformClick()
                                              End Sub
        F.Sans_Message(Sub()
                           Champ_Clic(F.Main, "_mnu_AllerSocietes")
                           F.Main.Societe_Charger_Liste()
                           l_Chercher("Vitrerie")
                           Assert.Equal(3, l_Grille.RowCount)
                           l_Grille.UnSelectAllRows()
                           l_Grille.Select(2)
                           l_Grille.Focus()
                           Cliquer(F.Main, "mnu_SupprimerSociete")
                           For Each l_Message As Integer In {&H100, &H101} ' WM_KEYDOWN, WM_KEYUP
                               Dim m As Message = Message.Create(l_Grille.Handle, l_Message, New IntPtr(Keys.Up), IntPtr.Zero)
                               If l_Grille.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Grille, {m})
                           Next
                           Cliquer(F.Main, "mnu_ModifierSociete")
                           Assert.Equal("Vitrerie Durand", CType(Champ(ReflexClient.frmDetailSociete.DefInstance, "_txt_Societe"), CalreVo.Controls.VSTextBox).BoxText)
                           Dim l_Case = l_Grille.GetCellBounds(1, 0)
                           GetType(CalreVo.Controls.VSDataGrid).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Grille, {New MouseEventArgs(MouseButtons.Left, 1, l_Case.X + 2, l_Case.Y + 2, 0)})
                           Cliquer(F.Main, "mnu_ModifierSociete")
                           Assert.Equal("Vitrerie Martin", CType(Champ(ReflexClient.frmDetailSociete.DefInstance, "_txt_Societe"), CalreVo.Controls.VSTextBox).BoxText)
                           l_Chercher("")
                       End Sub, AddressOf f_Oui)
        Assert.Empty(F.Messages)
        ReflexClient.frmDetailSociete.UnloadDefInstance()
    End Sub

    ''' <summary>La liste des sociétés de la fenêtre principale, plus large que la page, imprimée : sa dernière colonne est sur le papier.</summary>
    <Fact>
    Public Sub Liste_Des_Societes_Imprimee_Avec_Sa_Derniere_Colonne()
        Poser_Impression(F)
        F.Sans_Message(Sub() Champ_Clic(F.Main, "_mnu_AllerSocietes"))
        Dim l_Derniere As DataGridColumnStyle = CType(Champ(F.Main, "_gri_ListeSociete"), CalreVo.Controls.VSDataGrid).TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle).Last(Function(c) c.Width > 0)
        Assert.Contains(Left(l_Derniere.HeaderText, 4), f_Imprimer(F, F.Main, "mnu_Imprimer")) ' un en-tête plus large que sa colonne se replie
    End Sub

    Private Shared Sub Champ_Clic(ByVal p_Objet As Object, ByVal p_Nom As String)
        CType(Champ(p_Objet, p_Nom), ToolStripItem).PerformClick()
    End Sub

    ''' <summary>Les listes enregistrées que la fenêtre principale montre.</summary>
    Private Function f_Listes() As List(Of String)
        Return CType(Champ(F.Main, "_lst_ListesParam"), ListBox).Items.Cast(Of DataRowView).Select(Function(r) CStr(r("nom"))).ToList
    End Function

    ''' <summary>
    ''' Le menu d'export ou d'import ; dans le dialogue, le dossier d'échange saisi, le champ quitté,
    ''' la liste « Relances » choisie, puis OK (posté : le dialogue est modal).
    ''' </summary>
    Private Sub f_Copier(ByVal p_Menu As String)
        Dim l_Repondu As Boolean = False
        F.Sans_Message(Sub() Champ_Clic(F.Main, p_Menu),
                       Function(l_Form)
                           If Not (TypeOf l_Form Is ReflexClient.frmDialogCopieCubeListe) Then Return False
                           If Not l_Repondu AndAlso l_Form.Visible Then
                               l_Repondu = True
                               l_Form.BeginInvoke(Sub()
                                                      Dim l_Chemin As CalreVo.Controls.VSTextBox = CType(Champ(l_Form, If(p_Menu.Contains("Importer"), "_txt_Chemin_Importer", "_txt_Chemin_Exporter")), CalreVo.Controls.VSTextBox)
                                                      l_Chemin.Select()
                                                      l_Chemin.BoxText = s_Echange
                                                      l_Form.SelectNextControl(l_Chemin, True, True, True, True)
                                                      CType(Champ(l_Form, "_lis_choix"), ListBox).SelectedItem = "Relances"
                                                      CType(Champ(l_Form, "_btn_ajouter"), Button).PerformClick()
                                                      CType(Champ(l_Form, "_btn_OK"), Button).PerformClick()
                                                  End Sub)
                           End If
                           Return True
                       End Function)
        Assert.True(l_Repondu)
    End Sub

End Class
