''' <summary>
''' Les notes (onglet des notes de l'accueil, liste des notes) et leurs pièces jointes, depuis la
''' fenêtre principale du ProgrammeFixture.
''' </summary>
<Collection("Programme")>
Public Class MemoTests
    Implements IDisposable

    ''' <summary>
    ''' Shared by every test of the "Programme" collection, so anything changed on its main window
    ''' outlives the test unless Dispose puts it back.
    ''' </summary>
    Private ReadOnly F As ProgrammeFixture
    ''' <summary>
    ''' Values of the main window's private _EcranCourant and _FormulaireCharge as they stood before
    ''' the constructor changed them; Dispose writes them back.
    ''' </summary>
    Private ReadOnly _Ecran As Object, _Charge As Object
    ''' <summary>
    ''' Private instance flags used to write the main window's non-public fields by reflection.
    ''' </summary>
    Private Shared ReadOnly s_Prive As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' Ce que frmMain_Load laisse après Formulaire_Configurer, Formulaire_Restaurer_Etat (critères par défaut
    ''' des notes : tous les types, sans dates) et la synchro de démarrage ; remis comme avant à la fin.
    ''' </summary>
    Public Sub New(ByVal p_Fixture As ProgrammeFixture)
        F = p_Fixture
        ' Captured before Sans_Euros...
        _Ecran = Champ(F.Main, "_EcranCourant")
        _Charge = Champ(F.Main, "_FormulaireCharge")
        F.Sans_Ecran_Choisi()
        ' Checks all five object-type filters of the notes list, whatever an earlier test left, so
        ' that a note on any kind of object can show up.
        For Each l_Objet As String In {"Societe", "Contact", "Groupe", "Opport", "Action"}
            Champ(F.Main, "_chk_ListeNotes_Filtre_" & l_Objet).Checked = True
        Next
        Champ(F.Main, "_txt_ListeNotes_CreerDu").SetNullDate()
        Champ(F.Main, "_txt_ListeNotes_CreerAu").SetNullDate()
        GetType(ReflexClient.frmMain).GetField("_FormulaireCharge", s_Prive).SetValue(F.Main, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        GetType(ReflexClient.frmMain).GetField("_EcranCourant", s_Prive).SetValue(F.Main, _Ecran)
        GetType(ReflexClient.frmMain).GetField("_FormulaireCharge", s_Prive).SetValue(F.Main, _Charge)
    End Sub

    ' La boîte de note reçoit le texte puis OK.
    Private Shared Function f_Note(ByVal p_Form As Form, ByVal p_Texte As String) As Boolean
        If Not TypeOf p_Form Is ReflexClient.frmDialogMemo Then Return False
        CType(Champ(p_Form, "_txt_Memo"), RichTextBox).Text = p_Texte
        CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
        Return True
    End Function

    <Fact>
    Public Sub Note_Nouvelle_Depuis_L_Accueil()
        F.Sans_Message(Sub()
                           CType(Champ(F.Main, "_mnu_NouveauMemo"), ToolStripMenuItem).PerformClick()
                       End Sub, Function(p_Form) f_Note(p_Form, "Appeler le transporteur"))
        Assert.Empty(F.Messages)
        Dim ds As New dsMemo1
        Call New claAppMemo(F.Bag).Fill_Liste_Memo(ds, 0)
        Assert.Single(ds.crmd_memo.Select("memo = 'Appeler le transporteur'"))
    End Sub

    <Fact>
    Public Sub Note_Modifiee_Puis_Supprimee_Depuis_L_Accueil()
        ' L'onglet des notes de l'accueil
        CType(Champ(F.Main, "_mnu_AllerAccueil"), ToolStripMenuItem).PerformClick()
        CType(Champ(F.Main, "_ongr_Main"), TabControl).SelectedTab = CType(Champ(F.Main, "_ong_Notes"), TabPage)
        F.Sans_Message(Sub() CType(Champ(F.Main, "_mnu_NouveauMemo"), ToolStripMenuItem).PerformClick(), Function(p_Form) f_Note(p_Form, "Relancer le devis"))
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeMemo"), CalreVo.Controls.VSDataGrid)
        Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
        Assert.Equal("Relancer le devis", l_Vue(0)("memo"))
        l_Grille.CurrentRowIndex = 0
        F.Sans_Message(Sub() CType(Champ(F.Main, "_mnu_ModifierMemo"), ToolStripMenuItem).PerformClick(), Function(p_Form) f_Note(p_Form, "Devis relancé"))
        Assert.Empty(F.Messages)
        l_Vue = CType(l_Grille.DataSource, DataView)
        Assert.Equal("Devis relancé", l_Vue(0)("memo"))
        Dim l_Id As Integer = CInt(l_Vue(0)("id_memo"))
        l_Grille.CurrentRowIndex = 0
        F.Sans_Message(Sub() CType(Champ(F.Main, "_mnu_SupprimerMemo"), ToolStripMenuItem).PerformClick(), AddressOf f_Oui)
        Assert.Empty(F.Messages)
        Dim ds As New dsMemo0
        Call New claAppMemo(F.Bag).Fill_Detail_Memo(ds, l_Id)
        Assert.True(ds.crmd_memo(0).annule)
        Assert.Equal(0, CType(l_Grille.DataSource, DataView).Table.Select("id_memo = " & l_Id).Length)
    End Sub

    ' Une note sur une société, puis la liste des notes de la fenêtre principale et sa recherche dans le texte.
    <Fact>
    Public Sub Liste_Des_Notes_Filtree_Par_Le_Texte()
        Dim l_App As New claAppMemo(F.Bag, eSchemaTable.crmd_societe), ds As New dsMemo0
        l_App.New_Detail_Memo(ds, CInt(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = 'Meunerie Petit'")(0)("id_societe")))
        ds.crmd_memo(0).id_categorie_memo = 1
        ds.crmd_memo(0).memo = "Livraison de grumes"
        Assert.True(l_App.Add_Detail_Memo(ds), l_App.ErrorMsg)
        F.Sans_Message(Sub()
                           CType(Champ(F.Main, "_ts_btn_ListeNotes"), ToolStripButton).PerformClick()
                       End Sub)
        Assert.Empty(F.Messages)
        Dim l_Grille As CalreVo.Controls.VSDataGrid = CType(Champ(F.Main, "_gri_ListeNotes"), CalreVo.Controls.VSDataGrid)
        Dim l_Vue As DataView = CType(l_Grille.DataSource, DataView)
        Assert.Equal("Meunerie Petit", l_Vue(0)("objet_concerne"))
        Dim l_Texte As CalreVo.Controls.VSTextBox = CType(Champ(F.Main, "_txt_RechercheNoteListeNotes"), CalreVo.Controls.VSTextBox)
        l_Texte.BoxText = "GRUMES"
        CType(Champ(F.Main, "_btn_RechercheListeNotes"), Button).PerformClick()
        Assert.Equal(1, l_Vue.Count)
        l_Texte.BoxText = "sciure"
        CType(Champ(F.Main, "_btn_RechercheListeNotes"), Button).PerformClick()
        Assert.Equal(0, l_Vue.Count)
        CType(Champ(F.Main, "_btn_InitListeNotes"), Button).PerformClick()
        Assert.Equal(1, l_Vue.Count)
    End Sub

    ' Un fichier déposé sur la zone de glisser-déposer que la note ouvre : la note est enregistrée
    ' puis le fichier, compressé, devient sa pièce jointe ; relu, il redonne les mêmes octets.
    <Fact>
    Public Sub Piece_Jointe_Deposee_Sur_La_Zone_De_La_Note()
        Dim l_Nom As String = "devis-" & Guid.NewGuid.ToString("N") ' la copie extraite ne peut venir d'un essai précédent
        Dim l_Fichier As String = IO.Path.Combine(IO.Path.GetTempPath(), l_Nom & ".txt")
        IO.File.WriteAllText(l_Fichier, "Devis n° 12 : 4 palettes")
        Dim l_Id As Integer
        F.Sans_Message(Sub() CType(Champ(F.Main, "_mnu_NouveauMemo"), ToolStripMenuItem).PerformClick(),
                       Function(p_Form)
                           If Not TypeOf p_Form Is ReflexClient.frmDialogMemo Then Return False
                           CType(Champ(p_Form, "_txt_Memo"), RichTextBox).Text = "Devis reçu"
                           CType(Champ(p_Form, "_btn_ts_PJ_DragDrop"), ToolStripButton).PerformClick()
                           Dim l_Zone As Panel = CType(Champ(Champ(p_Form, "_frmDropZone"), "_pan_DropZone"), Panel)
                           Dim l_Donnees As New DataObject(DataFormats.FileDrop, New String() {l_Fichier})
                           GetType(Control).GetMethod("OnDragDrop", s_Prive).Invoke(l_Zone, {New DragEventArgs(l_Donnees, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                           l_Id = CInt(Champ(p_Form, "_Id_Memo"))
                           CType(Champ(p_Form, "_btn_OK"), Button).PerformClick()
                           Return True
                       End Function)
        Assert.Empty(F.Messages)
        Dim l_App As New claAppMemo(F.Bag), ds As New dsDocHeader1, l_Copie As String = ""
        l_App.Fill_Liste_PJ(ds, l_Id)
        Assert.Equal(l_Nom, ds.crmd_doc_header(0).nom_fichier)
        Assert.True(l_App.Extract_PJ_To_TempFile(ds.crmd_doc_header(0), l_Copie), l_App.ErrorMsg)
        Assert.Equal("Devis n° 12 : 4 palettes", IO.File.ReadAllText(l_Copie))
        Dim dsM As New dsMemo0
        l_App.Fill_Detail_Memo(dsM, l_Id)
        Assert.StartsWith("Devis reçu", dsM.crmd_memo(0).memo)
        IO.File.Delete(l_Fichier)
        IO.File.Delete(l_Copie)
    End Sub

    ' Un fichier sans extension joint à une note : il est enregistré sous son nom entier, sans extension.
    <Fact>
    Public Sub Piece_Jointe_Sans_Extension()
        Dim l_Nom As String = "LISEZMOI-" & Guid.NewGuid.ToString("N")
        Dim l_Fichier As String = IO.Path.Combine(IO.Path.GetTempPath(), l_Nom)
        IO.File.WriteAllText(l_Fichier, "Livraison lundi")
        Dim l_App As New claAppMemo(F.Bag, eSchemaTable.crmd_societe), ds As New dsMemo0, dsPJ As New dsDocHeader1
        l_App.New_Detail_Memo(ds, CInt(F.Main.ds_ListeSociete.crmd_societe.Select("lib_societe = 'Meunerie Petit'")(0)("id_societe")))
        ds.crmd_memo(0).id_categorie_memo = 1
        ds.crmd_memo(0).memo = "Consignes"
        Assert.True(l_App.Add_Detail_Memo(ds), l_App.ErrorMsg)
        Assert.True(l_App.Add_PJ_Fichier(ds, l_Fichier), l_App.ErrorMsg)
        l_App.Fill_Liste_PJ(dsPJ, ds.crmd_memo(0).id_memo)
        Assert.Equal(l_Nom, dsPJ.crmd_doc_header(0).nom_fichier)
        Assert.Equal("", dsPJ.crmd_doc_header(0).extension_doc)
        IO.File.Delete(l_Fichier)
    End Sub

    ' Une société dont la note tient 120 lignes et quelques lignes vides, ouverte depuis sa liste et imprimée avec ses
    ' notes : le PDF tient chaque ligne de la note, dans l'ordre.
    <Fact>
    Public Sub Note_Longue_Imprimee_En_Entier()
        Poser_Impression(F)
        Dim l_Societe As New claAppSociete(F.Bag), l_ds As New dsSociete0, l_dsMeta As New dsMetaData0
        l_Societe.New_Detail_Societe(l_ds, l_dsMeta)
        l_ds.crmd_societe(0).lib_societe = "Scierie Lebrun"
        Assert.True(l_Societe.Add_Detail_Societe(l_ds, l_dsMeta), l_Societe.ErrorMsg)
        Dim l_App As New claAppMemo(F.Bag, eSchemaTable.crmd_societe), ds As New dsMemo0
        l_App.New_Detail_Memo(ds, l_ds.crmd_societe(0).id_societe)
        ds.crmd_memo(0).id_categorie_memo = 1
        ds.crmd_memo(0).memo = String.Join(vbCrLf, Enumerable.Range(1, 120).Select(Function(i) "Ligne " & i.ToString("000") & " de la note" & If(i Mod 13 = 0, vbCrLf, "")))
        Assert.True(l_App.Add_Detail_Memo(ds), l_App.ErrorMsg)
        Dim l_User As ReflexClient.claWinUser = CType(GetType(ReflexClient.frmMain).Assembly.GetType("ReflexClient.Global").GetField("g_WinUser").GetValue(Nothing), ReflexClient.claWinUser)
        Dim l_Pref As Boolean = l_User.Pref_Detail_ImpNotes
        l_User.Pref_Detail_ImpNotes = True
        Try
            F.Sans_Message(Sub()
                               Cliquer(F.Main, "mnu_AllerSocietes")
                               F.Main.Societe_Charger_Liste()
                               Choisir_Ligne(F.Main, "gri_ListeSociete", "lib_societe", "Scierie Lebrun")
                               Cliquer(F.Main, "mnu_ModifierSociete")
                           End Sub)
            Assert.Empty(F.Messages)
            Dim l_Texte As String = f_Imprimer(F, ReflexClient.frmDetailSociete.DefInstance, "mnu_Imprimer")
            Dim l_Lignes As String() = Text.RegularExpressions.Regex.Matches(l_Texte, "Ligne (\d+) de la note").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToArray
            Assert.Equal(Enumerable.Range(1, 120).Select(Function(i) i.ToString("000")), l_Lignes)
        Finally
            l_User.Pref_Detail_ImpNotes = l_Pref
            ReflexClient.frmDetailSociete.UnloadDefInstance()
        End Try
    End Sub

End Class
