Imports System.Reflection

''' <summary>
''' The cube window opened as frmMain's cube screen opens it (Cube_Show_Formulaire), on a client
''' base of the stand-in whose invoice cube holds rows: the user puts the salesperson on the rows
''' and the year on the columns, ticks the totals, calculates, then asks for the chart.
''' </summary>
Public Class CubeFormTests
    Implements IClassFixture(Of CubeFormTests.Domaine)

    Private ReadOnly _Fenetre As Fenetre

    Public Sub New(ByVal p_Domaine As Domaine)
        _Fenetre = p_Domaine.Fenetre
    End Sub

    <Fact>
    Public Sub Cube_Facture_Tableau_Et_Graphique_Montrent_Les_Lignes()
        Assert.Equal({"C1=30 €=30 €|C2=5 €=5 €|Total général=35 €=35 €", "30 5", ""}, _Fenetre.Tableau_Et_Graphique())
    End Sub

    ''' <summary>
    ''' After a reset of the saved tables, saved by its menu under the name typed in frmDialogNomCubeListe, the cube is in the list of
    ''' frmMain's cube screen; opened from it (its file), it is calculated at once; deleted, it leaves the list.
    ''' </summary>
    <Fact>
    Public Sub Cube_Enregistre_Liste_Rouvert_Puis_Supprime()
        Assert.Equal({"Ventes", "C1=30 €=30 €|C2=5 €=5 €|Total général=35 €=35 €", "", ""}, _Fenetre.Enregistrer_Rouvrir_Supprimer())
    End Sub

    ''' <summary>
    ''' Its settings (frmCubeConfig, from the tool bar) hide the units: applied, they recalculate the cube.
    ''' </summary>
    <Fact>
    Public Sub Cube_Configure_Sans_Unites_Et_Recalcule()
        Assert.Equal({"C1=30=30|C2=5=5|Total général=35=35", ""}, _Fenetre.Configurer())
    End Sub

    ''' <summary>Its settings applied with the row-limit box left empty, the limit unticked: the cube is recalculated.</summary>
    <Fact>
    Public Sub Cube_Configure_Limite_De_Lignes_Vide()
        Assert.Equal({"C1=30=30|C2=5=5|Total général=35=35", ""}, _Fenetre.Configurer_Limite_Vide())
    End Sub

    ''' <summary>
    ''' All the measures chosen in frmCubeMesures (tool bar), then the measures put on the columns
    ''' under the year: each measure has its column, and the total column adds each once.
    ''' </summary>
    <Fact>
    Public Sub Cube_Mesures_Choisies_En_Colonnes()
        Assert.Equal({"30 € 7 € 30 € 7 €", ""}, _Fenetre.Mesurer())
    End Sub

    ''' <summary>
    ''' An advanced filter typed in frmCubeFiltreAvance (selection panel), its syntax tested, keeps
    ''' the rows that it selects.
    ''' </summary>
    <Fact>
    Public Sub Cube_Filtre_Avance_Garde_Ses_Lignes()
        Assert.Equal({"C2=5 €=5 €|Total général=5 €=5 €", "Test de syntaxe SQL.: Syntaxe correcte."}, _Fenetre.Filtrer())
    End Sub

    ''' <summary>
    ''' Drill-down from the menu of a row header (right click on C1): the salesperson C1 by product.
    ''' </summary>
    <Fact>
    Public Sub Cube_Decompose_Une_Ligne_Par_Produit()
        Assert.Equal({"C1=P1=10 €=10 €|C1=P2=20 €=20 €|Total cod_commercial==30 €=30 €|Total général==30 €=30 €", ""}, _Fenetre.Decomposer())
    End Sub

    ''' <summary>
    ''' A saved table exported to an exchange folder (frmDialogCopieCubeListe), the tables reset,
    ''' then imported back from that folder.
    ''' </summary>
    <Fact>
    Public Sub Cube_Exporte_Puis_Importe()
        Assert.Equal({"", "Ventes", "Cubes: 1 modèle a été exporté. Cubes: 1 modèle a été importé."}, _Fenetre.Exporter_Importer())
    End Sub

    ''' <summary>
    ''' The opportunity cube ('opp' button, Nouveau) on two opportunities of a two-step scenario: each
    ''' salesperson's amount is that of his opportunity's current step, in the table and in the chart;
    ''' with all its measures, the indicator that the preferences name and the amount per unit of it,
    ''' and a total row where each measure keeps its own format.
    ''' </summary>
    <Fact>
    Public Sub Cube_Opport_Somme_Les_Montants_Des_Etapes_Courantes()
        Assert.Equal({"montant", "1=120 €=120 €|2=230 €=230 €|Total général=350 €=350 €", "120 230",
                      "montant|montant_pondere|Tonnage|Tonnage pondéré|Prix à la tonne", "1=48 €|2=46 €|Total général=47 €",
                      "Total général=350 €=0 €=7.500 T=0.000 T=350 €=0 €=7.500 T=0.000 T=47 €", ""}, _Fenetre.Opport())
    End Sub

    ''' <summary>The opportunity cube by state: each state shows its label, from the state's fixed-label table.</summary>
    <Fact>
    Public Sub Cube_Opport_Montre_Les_Libelles_Des_Etats()
        Assert.Equal({"Ouvert=230 €|Gagné=120 €", ""}, _Fenetre.Opport_Par("id_etat_opport", {}))
    End Sub

    ''' <summary>A bit of the cube's table (annule) on the rows, though a joined table has a column of its name: its NON row holds the cube's total.</summary>
    <Fact>
    Public Sub Cube_Opport_Met_Un_Bit_En_Lignes()
        Assert.Equal({"NON=350 €", ""}, _Fenetre.Opport_Par("annule", {}))
    End Sub

    ''' <summary>A number category (the salesperson) filtered on a number typed in a box of the selection panel.</summary>
    <Fact>
    Public Sub Cube_Opport_Filtre_Une_Categorie_Nombre()
        Assert.Equal({"2=230 €", ""}, _Fenetre.Opport_Par("id_commercial", {"id_commercial", "2"}))
    End Sub

    ''' <summary>
    ''' A bit (annule) filtered on its "no" value, typed in a box of the selection panel: the cube keeps all its rows,
    ''' and its SQL compares the bit with 0, as SQL Server reads it.
    ''' </summary>
    <Fact>
    Public Sub Cube_Opport_Filtre_Un_Bit_Sur_Non()
        Assert.Equal({"1=120 €|2=230 €", "(cub.annule) = 0", ""}, _Fenetre.Opport_Par("id_commercial", {"annule", "NON"}, True))
    End Sub

    ''' <summary>
    ''' The quote cube, whose first decimal column is a parameter zone that its settings leave off:
    ''' its default measure is the first one still a measure.
    ''' </summary>
    <Fact>
    Public Sub Cube_Devis_Somme_Sa_Premiere_Mesure()
        Assert.Equal({"qte_devisee", "C1=2 €", ""}, _Fenetre.Devis())
    End Sub

    ''' <summary>The program's domain (see CubeProviderTests.Programme) and its base, for all the tests.</summary>
    Public Class Domaine
        Implements IDisposable

        Public ReadOnly Fenetre As Fenetre

        Public Sub New()
            Dim l_Setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar}
            Fenetre = CType(AppDomain.CreateDomain("ReflexClient", Nothing, l_Setup).CreateInstanceAndUnwrap(GetType(Fenetre).Assembly.FullName, GetType(Fenetre).FullName), Fenetre)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Fenetre.Terminer()
        End Sub
    End Class

    Public Class Fenetre
        Inherits MarshalByRefObject

        Private ReadOnly _Messages As New List(Of String)
        Private ReadOnly _Repondus As New HashSet(Of Form)
        Private ReadOnly _Echange As String = IO.Path.Combine(IO.Path.GetTempPath(), "Echange_" & Guid.NewGuid.ToString("N"))
        Private _Import As Boolean
        Private _Importer_Cube As Boolean
        Private _Fichier_Import As String
        Private _Exercice_Mois As Integer
        Private _Limite_Vide As Boolean
        Private ReadOnly _Base As New BaseFixture

        ''' <summary>
        ''' Invoice lines written as the cube update writes them, then what the login leaves for
        ''' the cube window: the application layer, a user of environment 1 and his settings.
        ''' </summary>
        Public Sub New()
            f_Sans_Message(Function()
                               Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False)
                               Dim l_ds As New DataSet
                               l_ds.Tables.Add("crmk_facture")
                               Dim l_App As New claAppGenerique(1, 1)
                               l_App.Fill_Liste_Generique_Triee(l_ds, "num_facture")
                               For Each l_Ligne As Object() In {New Object() {"F1", "C1", 10D, 3D, "P1"}, New Object() {"F2", "C1", 20D, 4D, "P2"}, New Object() {"F3", "C2", 5D, 1D, "P1"}}
                                   Dim l_Row As DataRow = l_App.Add_Row_Liste_Generique(l_ds, 1)
                                   l_Row("num_facture") = l_Ligne(0)
                                   l_Row("cod_commercial") = l_Ligne(1)
                                   l_Row("prix_vente_dev") = l_Ligne(2)
                                   l_Row("qte_facturee") = l_Ligne(3)
                                   l_Row("cod_produit") = l_Ligne(4)
                                   l_Row("date_facture") = New Date(2026, 3, 2)
                               Next
                               Assert.True(l_Cube.Ecriture_Dataset(l_ds, "crmk_facture"), l_Cube.ErrorMsg)

                               Dim l_Global As Type = GetType(ReflexClient.frmCube).Assembly.GetType("ReflexClient.Global")
                               l_Global.GetField("g_AppLayer").SetValue(Nothing, _Base.AppLayer)
                               _Base.Bag.UserProfile.EnvironnementDefini = True
                               _Base.Bag.UserGlobalSettings = New claUserGlobalSettings(_Base.Bag.GlobalInfo) ' as the bag's constructor makes them
                               Dim l_User As New ReflexClient.claWinUser(_Base.Bag)
                               ' and the user of the login, through whom the print preferences are written
                               GetType(ReflexClient.claWinUser).GetField("_AppUser", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(l_User, New claAppUser(_Base.Bag))
                               l_Global.GetField("g_WinUser").SetValue(Nothing, l_User)
                               ' The window layer, whose licence manager the page footer reads (as tests/ReflexClient.Records.Tests/Saisie.vb sets it)
                               Dim l_Win As New ReflexClient.ClaWin1Layer
                               GetType(ReflexClient.ClaWin1Layer).GetField("_oBag", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(l_Win, _Base.Bag)
                               Dim l_Licence As claLicenceManager = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claLicenceManager)), claLicenceManager)
                               l_Licence.Eval = New ClaEvaluation(l_Licence)
                               l_Win.LicenceManager = l_Licence
                               l_Global.GetField("g_WinLayer").SetValue(Nothing, l_Win)
                               _Base.AppLayer.UserBaseSettings.Load_File_Of_Base(_Base.AppLayer.Nom_BaseClient) ' as ClaAppLayer.Initialize
                               _Base.AppLayer.UserBaseSettings.Load_User(l_User.ID_Env, l_User.Option_CRM_Acceder)
                               ' The lists that frmMain.Formulaire_Init_User loads
                               Dim l_Cache As New claAppCache(1, 1, True)
                               l_Cache.Fill_Listes_frontales()
                               l_Global.GetField("g_AppCache").SetValue(Nothing, l_Cache)
                               ' The main window, whose cube list the saved cube refreshes (no cube screen shown: nothing to read)
                               GetType(ReflexClient.frmMain).GetField("s_DefInstance", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(ReflexClient.frmMain)))
                               Return True
                           End Function)
        End Sub

        Public Sub Terminer()
            _Base.Dispose()
            If IO.Directory.Exists(_Echange) Then IO.Directory.Delete(_Echange, True)
        End Sub

        ''' <summary>
        ''' Closes the message boxes, keeping their text (but that of the hidden keys of the
        ''' settings' encryption), and answers the name dialog.
        ''' </summary>
        Private Function f_Sans_Message(Of T)(ByVal p_Action As Func(Of T)) As T
            _Messages.Clear()
            Using l_Minuterie As New Timer With {.Interval = 300}
                AddHandler l_Minuterie.Tick, Sub()
                                                 For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                                     If l_Form.GetType.Name.Contains("MessageBox") Then
                                                         Dim l_Texte As String = CStr(l_Form.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(l_Form))
                                                         If Not l_Texte.Contains("Longueur clé") Then _Messages.Add(l_Form.Text & ": " & l_Texte)
                                                         If _Importer_Cube AndAlso l_Texte.Contains("Confirmez-vous le lancement") Then
                                                             l_Form.GetType.GetMethod("OkClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Form, {Nothing, EventArgs.Empty})
                                                         Else
                                                             l_Form.Close()
                                                         End If
                                                     ElseIf _Importer_Cube AndAlso l_Form.GetType.Name = "DialogForm" AndAlso l_Form.Visible AndAlso _Fichier_Import IsNot Nothing Then
                                                         ' the file dialog: the export's file typed, then Open
                                                         Dim l_Dialogue As Object = l_Form.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(l_Form)
                                                         CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(l_Dialogue), ComboBox).Text = _Fichier_Import
                                                         GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Dialogue, {Nothing, EventArgs.Empty})
                                                     ElseIf _Importer_Cube AndAlso l_Form.GetType.Name = "DialogForm" AndAlso l_Form.Visible Then
                                                         l_Form.Close() ' the file dialog cancelled
                                                     ElseIf TypeOf l_Form Is ReflexClient.frmDialogNomCubeListe AndAlso l_Form.Visible Then
                                                         CType(Champ(l_Form, "_txt_Nom"), CalreVo.Controls.VSTextBox).BoxText = "Ventes"
                                                         CType(Champ(l_Form, "_btn_OK"), Button).PerformClick()
                                                     ElseIf TypeOf l_Form Is ReflexClient.frmCubeFiltreAvance AndAlso l_Form.Visible AndAlso Not _Repondus.Contains(l_Form) Then
                                                         CType(Champ(l_Form, "_txt_ComplementSelect"), Control).Text = "cub.cod_commercial = 'C2'"
                                                         _Repondus.Add(l_Form) ' answered once, after this tick: the message box of its test is closed by the next ones
                                                         Dim l_Filtre As Form = l_Form
                                                         l_Form.BeginInvoke(Sub()
                                                                                CType(Champ(l_Filtre, "_btn_TesterSyntaxe"), Button).PerformClick()
                                                                                CType(Champ(l_Filtre, "_btn_OK"), Button).PerformClick()
                                                                            End Sub)
                                                     ElseIf TypeOf l_Form Is ReflexClient.frmDialogCopieCubeListe AndAlso l_Form.Visible AndAlso Not _Repondus.Contains(l_Form) Then
                                                         _Repondus.Add(l_Form)
                                                         Dim l_Copie As Form = l_Form
                                                         l_Form.BeginInvoke(Sub()
                                                                                ' The exchange folder typed, the field left, all the tables chosen, then OK
                                                                                Dim l_Chemin As CalreVo.Controls.VSTextBox = CType(Champ(l_Copie, If(_Import, "_txt_Chemin_Importer", "_txt_Chemin_Exporter")), CalreVo.Controls.VSTextBox)
                                                                                l_Chemin.Select()
                                                                                l_Chemin.BoxText = _Echange
                                                                                l_Copie.SelectNextControl(l_Chemin, True, True, True, True)
                                                                                CType(Champ(l_Copie, "_btn_ToutAjouter"), Button).PerformClick()
                                                                                CType(Champ(l_Copie, "_btn_OK"), Button).PerformClick()
                                                                            End Sub)
                                                     ElseIf TypeOf l_Form Is ReflexClient.frmCubeMesures AndAlso l_Form.Visible Then
                                                         CType(Champ(l_Form, "_btn_ToutAjouter"), Button).PerformClick()
                                                         CType(Champ(l_Form, "_btn_Appliquer"), Button).PerformClick()
                                                     ElseIf TypeOf l_Form Is ReflexClient.frmCubeConfig AndAlso l_Form.Visible Then
                                                         CType(Champ(l_Form, "_chk_CacherUnites"), CheckBox).Checked = True
                                                         CType(Champ(l_Form, "_upd_Exercice_Mois"), NumericUpDown).Value = _Exercice_Mois
                                                         If _Limite_Vide Then
                                                             ' The row limit ticked, its box emptied, then unticked
                                                             Dim l_Limiter As CheckBox = CType(Champ(l_Form, "_chk_LimiterLignes"), CheckBox)
                                                             l_Limiter.Checked = True
                                                             CType(Champ(l_Form, "_txt_Limite_NbLignes"), CalreVo.Controls.VSTextBox).BoxText = ""
                                                             l_Limiter.Checked = False
                                                         End If
                                                         CType(Champ(l_Form, "_btn_Appliquer"), Button).PerformClick()
                                                     ElseIf TypeOf l_Form Is ReflexClient.frmDialogImprimer AndAlso l_Form.Visible Then
                                                         CType(l_Form, ReflexClient.frmDialogImprimer).btn_OK.PerformClick()
                                                     End If
                                                 Next
                                             End Sub
                l_Minuterie.Start()
                Return p_Action()
            End Using
        End Function

        ''' <summary>Right click on the header of the first row: in its menu, the item whose text starts with p_Menu, then its choice p_Choix.</summary>
        Private Shared Sub f_Menu_Premiere_Ligne(ByVal frm As ReflexClient.frmCube, ByVal p_Menu As String, ByVal p_Choix As String)
            Dim l_Cube As CalreVo.Controls.VSCube = CType(Champ(frm, "_vs_Cube"), CalreVo.Controls.VSCube)
            GetType(CalreVo.Controls.VSCube).GetMethod("RaiseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Cube, {New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)), False})
            Dim l_Menu As ContextMenuStrip = CType(Champ(frm, "_cms_Cube"), ContextMenuStrip)
            Dim l_Item As ToolStripMenuItem = l_Menu.Items.OfType(Of ToolStripMenuItem).First(Function(i) i.DropDownItems.Count > 0 AndAlso i.Text.StartsWith(p_Menu))
            l_Menu.Close()
            l_Item.DropDownItems.OfType(Of ToolStripMenuItem).First(Function(i) i.Text.TrimEnd = p_Choix).PerformClick()
        End Sub

        Private Shared Function Champ(ByVal p_Objet As Object, ByVal p_Nom As String) As Object
            Return p_Objet.GetType.GetField(p_Nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(p_Objet)
        End Function

        ''' <summary>frmMain.Cube_Show_Formulaire on the invoice screen, for a new cube or a saved one.</summary>
        Private Function f_Ouvrir(ByVal p_NomFichier As String, Optional ByVal p_TypeCube As eTypeCube = eTypeCube.Facture) As ReflexClient.frmCube
            Dim frm As New ReflexClient.frmCube
            frm._Contexte_TypeCube = p_TypeCube
            frm._Contexte_AppelDepuisFicheSociete = False
            frm._Contexte_CodeSociete = ""
            frm._Contexte_NomFichier = p_NomFichier
            Assert.True(frm.Formulaire_Configurer(_Base.Bag), String.Join(" ", _Messages))
            If p_NomFichier.Length > 0 Then frm.Formulaire_CalculerEtAfficher() Else frm.Formulaire_Afficher(True)
            Return frm
        End Function

        ''' <summary>The salesperson on the rows, the year on the columns, both totals, then Calculate.</summary>
        Private Function f_Calculer() As ReflexClient.frmCube
            Dim frm As ReflexClient.frmCube = f_Ouvrir("")
            frm.Construction_Deplacer_DispoVersAxe("cod_commercial", "pan_R0")
            frm.Construction_Deplacer_DispoVersAxe("Date-Y", "pan_C0")
            CType(Champ(frm, "_Chk_Sum_R_Report"), CheckBox).Checked = True ' 'Ligne Total'
            CType(Champ(frm, "_Chk_Sum_C_Report"), CheckBox).Checked = True ' 'Colonne Total', which the chart of the rows asks for
            CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
            Return frm
        End Function

        Private Shared Function f_Tableau(ByVal frm As ReflexClient.frmCube) As String
            Dim l_Table As DataTable = CType(Champ(frm, "_vs_Cube"), CalreVo.Controls.VSCube).ReportTable
            Return String.Join("|", From l_Row As DataRow In l_Table.Rows Select String.Join("=", l_Row.ItemArray))
        End Function

        Public Function Tableau_Et_Graphique() As String()
            Return f_Sans_Message(Function()
                                      Dim frm As ReflexClient.frmCube = f_Calculer()
                                      Dim l_Resultat As New List(Of String) From {f_Tableau(frm)}
                                      CType(Champ(frm, "_chk_HistoInverser"), CheckBox).Checked = True ' the salespeople along the chart's axis
                                      CType(Champ(frm, "_btn_ts_Actions_Graphique"), ToolStripButton).PerformClick()
                                      Dim l_Graphe As ZedGraph.ZedGraphControl = CType(Champ(frm, "_zgh"), ZedGraph.ZedGraphControl)
                                      l_Resultat.Add(If(l_Graphe Is Nothing, "", String.Join(" ", From l_Barre In l_Graphe.GraphPane.CurveList.OfType(Of ZedGraph.BarItem), i In Enumerable.Range(0, l_Barre.Points.Count) Select l_Barre.Points(i).Y)))
                                      l_Resultat.Add(String.Join(" ", _Messages))
                                      frm.Close()
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function

        Public Function Mesurer() As String()
            Return f_Sans_Message(Function()
                                      Dim frm As ReflexClient.frmCube = f_Calculer()
                                      CType(Champ(frm, "_btn_ts_Actions_Mesures"), ToolStripButton).PerformClick()
                                      frm.Construction_Deplacer_DispoVersAxe("measure", "pan_C1")
                                      CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
                                      Dim l_Table As DataTable = CType(Champ(frm, "_vs_Cube"), CalreVo.Controls.VSCube).ReportTable
                                      Dim l_Resultat As String() = {String.Join(" ", l_Table.Rows(0).ItemArray.Skip(1).Where(Function(v) CStr(v) <> "0 €")), String.Join(" ", _Messages)}
                                      frm.Close()
                                      Return l_Resultat
                                  End Function)
        End Function

        Public Function Filtrer() As String()
            Return f_Sans_Message(Function()
                                      Dim frm As ReflexClient.frmCube = f_Calculer()
                                      CType(Champ(frm, "_btn_ts_ChoixPanel_Selection"), ToolStripButton).PerformClick() ' the selection panel
                                      CType(Champ(frm, "_btn_FiltreAvance"), Button).PerformClick()
                                      CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
                                      Dim l_Resultat As String() = {f_Tableau(frm), String.Join(" ", _Messages)}
                                      frm.Close()
                                      Return l_Resultat
                                  End Function)
        End Function

        Public Function Decomposer() As String()
            Return f_Sans_Message(Function()
                                      Dim frm As ReflexClient.frmCube = f_Calculer()
                                      ' Right click on the header of the row C1: its menu, then "Décomposer ... par" the product
                                      f_Menu_Premiere_Ligne(frm, "Décomposer", "cod_produit")
                                      Dim l_Resultat As String() = {f_Tableau(frm), String.Join(" ", _Messages)}
                                      frm.Close()
                                      Return l_Resultat
                                  End Function)
        End Function

        ''' <summary>frmMain.ListeCube_Import_Export on the invoice screen.</summary>
        Private Sub f_Copier(ByVal p_Import As Boolean)
            _Import = p_Import
            With New ReflexClient.frmDialogCopieCubeListe
                .Titre_Fenetre = "Cubes"
                .Formulaire_Configurer(_Base.Bag, eSchemaTable.crmk_facture, eTypeCube.Facture, True, p_Import)
                .ShowDialog()
            End With
        End Sub

        Private Function f_Liste() As String
            Return String.Join(" ", From l_Row As DataRow In claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False).dt_ListeModeles.Rows Select l_Row("nom"))
        End Function

        Public Function Exporter_Importer() As String()
            Return f_Sans_Message(Function()
                                      IO.Directory.CreateDirectory(_Echange)
                                      For Each l_Fichier As String In IO.Directory.GetFiles(_Echange) : IO.File.Delete(l_Fichier) : Next
                                      claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False).RAZ_Fichiers_Cube()
                                      Dim frm As ReflexClient.frmCube = f_Calculer()
                                      CType(Champ(frm, "_mnu_Enregistrer"), ToolStripMenuItem).PerformClick()
                                      frm.Close()
                                      f_Copier(False)
                                      claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False).RAZ_Fichiers_Cube()
                                      Dim l_Resultat As New List(Of String) From {f_Liste()}
                                      f_Copier(True)
                                      l_Resultat.Add(f_Liste())
                                      l_Resultat.Add(String.Join(" ", _Messages))
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function

        ''' <summary>A quote line written as the update writes it, then the quote cube calculated by salesperson and year.</summary>
        Public Function Devis() As String()
            Return f_Sans_Message(Function()
                                      Dim l_ds As New DataSet
                                      l_ds.Tables.Add("crmk_devis")
                                      Dim l_App As New claAppGenerique(1, 1)
                                      l_App.Fill_Liste_Generique_Triee(l_ds, "num_devis")
                                      Dim l_Row As DataRow = l_App.Add_Row_Liste_Generique(l_ds, 1)
                                      l_Row("num_devis") = "D1"
                                      l_Row("cod_commercial") = "C1"
                                      l_Row("qte_devisee") = 2D
                                      l_Row("representatif") = True
                                      For Each l_Col As DataColumn In l_ds.Tables(0).Columns
                                          If l_Col.DataType Is GetType(Date) Then l_Row(l_Col) = New Date(2026, 3, 2)
                                      Next
                                      Assert.True(claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Devis, False, False).Ecriture_Dataset(l_ds, "crmk_devis"))
                                      Dim frm As ReflexClient.frmCube = f_Ouvrir("", eTypeCube.Devis)
                                      frm.Construction_Deplacer_DispoVersAxe("cod_commercial", "pan_R0")
                                      frm.Construction_Deplacer_DispoVersAxe("Date-Y", "pan_C0")
                                      CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
                                      Dim l_Resultat As String() = {frm._Win_Cube._Config_DefaultMeasure, f_Tableau(frm), String.Join(" ", _Messages)}
                                      frm.Close()
                                      Return l_Resultat
                                  End Function)
        End Function

        Private _Opport_Donnees As Boolean

        ''' <summary>
        ''' A scenario of two steps, two opportunities (salespeople 1 and 2) with their steps' amounts and
        ''' indicators typed in, written once for the tests of the opportunity cube.
        ''' </summary>
        Private Sub f_Opport_Donnees()
            If _Opport_Donnees Then Exit Sub
            _Opport_Donnees = True
            claListeTest.Ajouter_Ligne("crmp_scenario_vent", 1)
            For Each l_Etape As Integer In {1, 2}
                claListeTest.Ajouter_Ligne("crmp_etape_vente", l_Etape, Sub(r, c) If c.ColumnName = "num_ordre" Then r(c) = l_Etape)
                claListeTest.Ajouter_Ligne("crmp_scenario_det", l_Etape, Sub(r, c)
                                                                            If c.ColumnName = "id_scenario_vente" Then r(c) = 1
                                                                            If c.ColumnName = "id_etape_vente" Then r(c) = l_Etape
                                                                        End Sub)
                claListeTest.Ajouter_Ligne("crmp_commercial", l_Etape)
            Next
            ' Opportunity, salesperson, current step, state (won, open); then each step's opportunity, step and amount
            For Each l_Opport As Integer() In {({1, 1, 2, 5}), ({2, 2, 1, 0})}
                claListeTest.Ajouter_Ligne("crmd_opport_info", l_Opport(0), Sub(r, c)
                                                                           Select Case c.ColumnName
                                                                               Case "objet" : r(c) = "Opportunité " & l_Opport(0)
                                                                               Case "id_scenario_vente" : r(c) = 1
                                                                               Case "id_commercial" : r(c) = l_Opport(1)
                                                                               Case "id_etape_courante" : r(c) = l_Opport(2)
                                                                               Case "id_etat_opport" : r(c) = l_Opport(3)
                                                                               Case "date_creation" : r(c) = New Date(2026, 3, 2)
                                                                           End Select
                                                                       End Sub)
            Next
            ' Step, opportunity, step of the scenario, amount, indicator
            For Each l_Etape As Decimal() In {New Decimal() {1, 1, 1, 100, 1}, New Decimal() {2, 1, 2, 120, 2.5D}, New Decimal() {3, 2, 1, 230, 5}}
                claListeTest.Ajouter_Ligne("crmd_opport_etape", l_Etape(0), Sub(r, c)
                                                                            Select Case c.ColumnName
                                                                                Case "id_opport" : r(c) = l_Etape(1)
                                                                                Case "id_etape_vente" : r(c) = l_Etape(2)
                                                                                Case "montant" : r(c) = l_Etape(3)
                                                                                Case "indicateur" : r(c) = l_Etape(4)
                                                                            End Select
                                                                        End Sub)
            Next
            ' The opportunities' indicator, its unit (tonnes) and the amount per unit, as the server's preferences
            ' name them (its administration saves the three together); the client's initialisation wrote their keys
            Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & _Base.Serveur.Port & ";Initial Catalog=" & _Base.AppLayer.Nom_BaseClient & ";User ID=sa;Password=")
                l_Cnx.Open()
                For Each l_Cle As String() In {({"autosync_pref_opport_indic_lib", "Tonnage"}), ({"autosync_pref_opport_indic_unite", "2"}), ({"autosync_pref_opport_indic_calcule_lib", "Prix à la tonne"})}
                    Using l_Cmd As New SqlClient.SqlCommand("UPDATE crms_registre SET valeur = @valeur WHERE cle = @cle", l_Cnx)
                        l_Cmd.Parameters.AddWithValue("@cle", l_Cle(0))
                        l_Cmd.Parameters.AddWithValue("@valeur", l_Cle(1))
                        l_Cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
        End Sub

        ''' <summary>
        ''' The opportunity cube by salesperson and year, its chart along the salespeople, and all its
        ''' measures on the columns.
        ''' </summary>
        Public Function Opport() As String()
            Return f_Sans_Message(Function()
                                      f_Opport_Donnees()
                                      Dim frm As ReflexClient.frmCube = f_Ouvrir("", eTypeCube.CRMOpport)
                                      frm.Construction_Deplacer_DispoVersAxe("id_commercial", "pan_R0")
                                      frm.Construction_Deplacer_DispoVersAxe("Date-Y", "pan_C0")
                                      CType(Champ(frm, "_Chk_Sum_R_Report"), CheckBox).Checked = True
                                      CType(Champ(frm, "_Chk_Sum_C_Report"), CheckBox).Checked = True
                                      CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
                                      Dim l_Resultat As New List(Of String) From {frm._Win_Cube._Config_DefaultMeasure, f_Tableau(frm)}
                                      CType(Champ(frm, "_chk_HistoInverser"), CheckBox).Checked = True
                                      CType(Champ(frm, "_btn_ts_Actions_Graphique"), ToolStripButton).PerformClick()
                                      Dim l_Graphe As ZedGraph.ZedGraphControl = CType(Champ(frm, "_zgh"), ZedGraph.ZedGraphControl)
                                      l_Resultat.Add(If(l_Graphe Is Nothing, "", String.Join(" ", From l_Barre In l_Graphe.GraphPane.CurveList.OfType(Of ZedGraph.BarItem), i In Enumerable.Range(0, l_Barre.Points.Count) Select l_Barre.Points(i).Y)))
                                      ' All the measures (frmCubeMesures), put on the columns under the year
                                      CType(Champ(frm, "_btn_ts_Actions_Mesures"), ToolStripButton).PerformClick()
                                      frm.Construction_Deplacer_DispoVersAxe("measure", "pan_C1")
                                      CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
                                      Dim l_Table As DataTable = CType(Champ(frm, "_vs_Cube"), CalreVo.Controls.VSCube).ReportTable
                                      ' The measures' totals, then the amount per unit of the indicator of each salesperson
                                      l_Resultat.Add(String.Join("|", From l_Col As DataColumn In l_Table.Columns Where l_Col.Caption.StartsWith("Total//") Select l_Col.Caption.Substring(7)))
                                      l_Resultat.Add(String.Join("|", From l_Row As DataRow In l_Table.Rows Select l_Row(0) & "=" & l_Row(l_Table.Columns.Count - 1)))
                                      ' The total row, each measure in its own format
                                      l_Resultat.Add(String.Join("=", l_Table.Rows(l_Table.Rows.Count - 1).ItemArray))
                                      l_Resultat.Add(String.Join(" ", _Messages))
                                      frm.Close()
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function

        ''' <summary>
        ''' The opportunity cube by year and p_Ligne, calculated after p_Filtre (field, value), if any, typed in a
        ''' box of the selection panel; without it, shown by its labels (row header's menu, "Désignation"). With p_SQL,
        ''' the filter that the boxes add to the cube's SQL.
        ''' </summary>
        Public Function Opport_Par(ByVal p_Ligne As String, ByVal p_Filtre As String(), Optional ByVal p_SQL As Boolean = False) As String()
            Return f_Sans_Message(Function()
                                      f_Opport_Donnees()
                                      Dim frm As ReflexClient.frmCube = f_Ouvrir("", eTypeCube.CRMOpport)
                                      frm.Construction_Deplacer_DispoVersAxe(p_Ligne, "pan_R0")
                                      frm.Construction_Deplacer_DispoVersAxe("Date-Y", "pan_C0")
                                      If p_Filtre.Length > 0 Then frm.Selection_Remplir_Slot_Filtre(p_Filtre(0), p_Filtre(1))
                                      CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
                                      If p_Filtre.Length = 0 Then f_Menu_Premiere_Ligne(frm, "Afficher", "Désignation")
                                      Dim l_Resultat As New List(Of String) From {f_Tableau(frm)}
                                      If p_SQL Then l_Resultat.Add(frm._App_Cube.Filtre_Avance)
                                      l_Resultat.Add(String.Join(" ", _Messages))
                                      frm.Close()
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function

        Private _Opport_Dates As Boolean

        ''' <summary>
        ''' With the two opportunities of f_Opport_Donnees (salespeople 1 and 2, March 2026), three more
        ''' at the first step: salesperson 1 in April 2025, 2 in December 2025, 12 in May 2026.
        ''' </summary>
        Private Sub f_Opport_Dates_Donnees()
            f_Opport_Donnees()
            If _Opport_Dates Then Exit Sub
            _Opport_Dates = True
            claListeTest.Ajouter_Ligne("crmp_commercial", 12)
            ' Opportunity, salesperson, creation date, amount of its step
            For Each l_Opport As Object() In {New Object() {3, 1, New Date(2025, 4, 10), 380D}, New Object() {4, 2, New Date(2025, 12, 20), 70D}, New Object() {5, 12, New Date(2026, 5, 10), 700D}}
                claListeTest.Ajouter_Ligne("crmd_opport_info", l_Opport(0), Sub(r, c)
                                                                           Select Case c.ColumnName
                                                                               Case "objet" : r(c) = "Opportunité " & l_Opport(0)
                                                                               Case "id_scenario_vente", "id_etape_courante" : r(c) = 1
                                                                               Case "id_commercial" : r(c) = l_Opport(1)
                                                                               Case "date_creation" : r(c) = l_Opport(2)
                                                                           End Select
                                                                       End Sub)
                claListeTest.Ajouter_Ligne("crmd_opport_etape", CInt(l_Opport(0)) + 1, Sub(r, c)
                                                                                       Select Case c.ColumnName
                                                                                           Case "id_opport" : r(c) = l_Opport(0)
                                                                                           Case "id_etape_vente" : r(c) = 1
                                                                                           Case "montant" : r(c) = l_Opport(3)
                                                                                       End Select
                                                                                   End Sub)
            Next
        End Sub

        ''' <summary>
        ''' The opportunity cube of five opportunities by salesperson and p_Colonne, both totals ticked, the
        ''' start of the fiscal year (p_Exercice_Mois) and the units hidden in its settings (frmCubeConfig), the
        ''' reference year N forced to 2026 (temporal panel).
        ''' </summary>
        Private Function f_Opport_Calculer(ByVal p_Colonne As String, ByVal p_Exercice_Mois As Integer) As ReflexClient.frmCube
            f_Opport_Dates_Donnees()
            Dim frm As ReflexClient.frmCube = f_Ouvrir("", eTypeCube.CRMOpport)
            frm.Construction_Deplacer_DispoVersAxe("id_commercial", "pan_R0")
            frm.Construction_Deplacer_DispoVersAxe(p_Colonne, "pan_C0")
            CType(Champ(frm, "_Chk_Sum_R_Report"), CheckBox).Checked = True
            CType(Champ(frm, "_Chk_Sum_C_Report"), CheckBox).Checked = True
            _Exercice_Mois = p_Exercice_Mois
            CType(Champ(frm, "_btn_ts_Actions_Configurer"), ToolStripButton).PerformClick()
            CType(Champ(frm, "_txt_AnneeRef"), CalreVo.Controls.VSTextBox).BoxText = "2026"
            CType(Champ(frm, "_rad_AnneeRef_Forcee"), RadioButton).Checked = True
            CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
            Return frm
        End Function

        ''' <summary>For each column category and fiscal start (category:months), the columns' captions, then the rows.</summary>
        Public Function Opport_Dates(ByVal p_Colonnes As String()) As String()
            Return f_Sans_Message(Function()
                                      Dim l_Resultat As New List(Of String)
                                      For Each l_Colonne As String In p_Colonnes
                                          Dim frm As ReflexClient.frmCube = f_Opport_Calculer(l_Colonne.Split(":"c)(0), CInt(l_Colonne.Split(":"c)(1)))
                                          Dim l_Table As DataTable = CType(Champ(frm, "_vs_Cube"), CalreVo.Controls.VSCube).ReportTable
                                          l_Resultat.Add(String.Join(";", From l_Col As DataColumn In l_Table.Columns Select l_Col.Caption) & " " & f_Tableau(frm))
                                          frm.Close()
                                      Next
                                      l_Resultat.Add(String.Join(" ", _Messages))
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function

        ''' <summary>The cube by salesperson and year, then sorted from the menu of a row header (p_Choix, descending).</summary>
        Public Function Opport_Trier(ByVal p_Choix As String) As String()
            Return f_Sans_Message(Function()
                                      Dim frm As ReflexClient.frmCube = f_Opport_Calculer("Date-Y", 0)
                                      f_Menu_Premiere_Ligne(frm, "Trier", p_Choix)
                                      Dim l_Resultat As String() = {f_Tableau(frm), String.Join(" ", _Messages)}
                                      frm.Close()
                                      Return l_Resultat
                                  End Function)
        End Function

        ''' <summary>
        ''' The cube by salesperson and year printed (tool bar, the print dialog validated) on the PDF printer:
        ''' the lines of the PDF's text that begin with a caption or a row of the cube.
        ''' </summary>
        Public Function Opport_Imprimer() As String()
            Return f_Sans_Message(Function()
                                      Dim frm As ReflexClient.frmCube = f_Opport_Calculer("Date-Y", 0)
                                      Dim l_Travaux As Integer = f_Travaux_PDF()
                                      CType(Champ(frm, "_btn_ts_Actions_Imprimer"), ToolStripButton).PerformClick()
                                      frm.Close()
                                      Dim l_Lignes As String() = f_Texte_PDF(l_Travaux).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                                      ' (without the mark that pdftotext puts where a caption wraps)
                                      Return l_Lignes.Select(Function(l) New String(l.Where(Function(c) Not Char.IsControl(c)).ToArray).Trim).Where(Function(l) l.StartsWith("id_commerci") OrElse l.StartsWith("1 ") OrElse l.StartsWith("2 ") OrElse l.StartsWith("12 ") OrElse l.StartsWith("Total")).
                                          Concat({String.Join(" ", _Messages)}).ToArray
                                  End Function)
        End Function

        ''' <summary>
        ''' An ERP base on the stand-in (Prileza: the cube tables, its company and its cubes' versions)
        ''' holding a line in each table of the four plug-in cubes that the synchro updates, the local
        ''' invoice table emptied; the licence's cubes through the evaluation path; then frmCubeMaj pointed
        ''' at the ERP, the four cubes chosen one after another and ticked, the cost-price and quote cubes
        ''' shown again, and its update run.
        ''' </summary>
        Public Function Synchroniser() As String()
            Return f_Sans_Message(Function()
                                      Dim l_Tables As New Dictionary(Of eTypeCube, String) From {{eTypeCube.Devis, "crmk_devis"}, {eTypeCube.Commande, "crmk_commande"}, {eTypeCube.Facture, "crmk_facture"}, {eTypeCube.Achat, "crmk_commande_ach"}}
                                      Dim l_Client As String = _Base.AppLayer.Nom_BaseClient
                                      Assert.True(_Base.AppLayer.Connexion_Base_ERP(_Base.Serveur.Ligne_Base("master"), True, False), _Base.AppLayer.ErrorMsg)
                                      Assert.True(_Base.AppLayer.CreateDataBase(eConnexion.cnxCliente), _Base.AppLayer.ErrorMsg)
                                      Dim l_ERP As String = _Base.AppLayer.Nom_BaseCree
                                      Assert.True(_Base.AppLayer.Connexion_Base_ERP(_Base.Serveur.Ligne_Base(l_ERP), True, False), _Base.AppLayer.ErrorMsg)
                                      For Each l_Table As KeyValuePair(Of eTypeCube, String) In l_Tables
                                          Dim l_ds As New DataSet
                                          l_ds.Tables.Add(l_Table.Value)
                                          Dim l_App As New claAppGenerique(1, 1)
                                          l_App.Fill_Liste_Generique_Triee(l_ds, l_ds.Tables(0).TableName.Replace("crmk_", "num_"))
                                          Dim l_Row As DataRow = l_App.Add_Row_Liste_Generique(l_ds, 1)
                                          For Each l_Col As DataColumn In l_ds.Tables(0).Columns
                                              If l_Col.ColumnName.StartsWith("num_") Then l_Row(l_Col) = "E1"
                                              If l_Col.DataType Is GetType(Date) Then l_Row(l_Col) = New Date(2026, 3, 2)
                                          Next
                                          Assert.True(claAppCubeProvider.NewCube(_Base.Bag, l_Table.Key, False, False).Ecriture_Dataset(l_ds, l_Table.Value))
                                      Next
                                      Using l_Cnx As New SqlClient.SqlConnection("Data Source=127.0.0.1," & _Base.Serveur.Port & ";Initial Catalog=" & l_ERP & ";User ID=sa;Password=")
                                          l_Cnx.Open()
                                          For Each l_Sql As String In {"CREATE TABLE soc (so_code varchar(10), so_rais varchar(50))",
                                                                       "CREATE TABLE par02 (p2_soc varchar(10), p2_type varchar(10), p2_code varchar(10), p2_alph varchar(50))",
                                                                       "INSERT INTO soc VALUES (@soc, 'Papeteries Roux')"}
                                              Using l_Cmd As New SqlClient.SqlCommand(l_Sql, l_Cnx)
                                                  l_Cmd.Parameters.AddWithValue("@soc", "S1")
                                                  l_Cmd.ExecuteNonQuery()
                                              End Using
                                          Next
                                          For Each l_TypeCube As eTypeCube In l_Tables.Keys
                                              Using l_Cmd As New SqlClient.SqlCommand("INSERT INTO par02 VALUES (@soc, 'ver', @code, @version)", l_Cnx)
                                                  l_Cmd.Parameters.AddWithValue("@soc", "S1")
                                                  l_Cmd.Parameters.AddWithValue("@code", CInt(l_TypeCube).ToString("'c'00"))
                                                  l_Cmd.Parameters.AddWithValue("@version", claDataBaseScripts.VersionBasePrilezaMinimale_dev)
                                                  l_Cmd.ExecuteNonQuery()
                                              End Using
                                          Next
                                      End Using
                                      Assert.True(_Base.AppLayer.Connexion_Base_ERP(_Base.Serveur.Ligne_Base(l_Client), True, False), _Base.AppLayer.ErrorMsg)
                                      Assert.True(claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False).Delete_Table("crmk_facture"))

                                      ' The licence's cubes, as claWinUser takes them in the evaluation period
                                      Dim l_User As Object = GetType(ReflexClient.frmCube).Assembly.GetType("ReflexClient.Global").GetField("g_WinUser").GetValue(Nothing)
                                      l_User.GetType.GetMethod("f_Autoriser_Toutes_Options_Cube", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_User, Nothing)
                                      Dim l_Resultat As New List(Of String)
                                      Using frm As New ReflexClient.frmCubeMaj
                                          Assert.True(frm.Formulaire_Configurer(_Base.Bag, False))
                                          frm.Show()
                                          CType(Champ(frm, "_cbo_ERP"), CalreVo.Controls.VSComboBox).SelectedValue = ctClientPrileza
                                          CType(Champ(frm, "_cbo_Moteur"), CalreVo.Controls.VSComboBox).SelectedValue = "sql"
                                          CType(Champ(frm, "_txt_Datasourcename"), CalreVo.Controls.VSTextBox).BoxText = "127.0.0.1," & _Base.Serveur.Port
                                          CType(Champ(frm, "_txt_Databasename"), CalreVo.Controls.VSTextBox).BoxText = l_ERP
                                          CType(Champ(frm, "_txt_Login"), CalreVo.Controls.VSTextBox).BoxText = "sa"
                                          CType(Champ(frm, "_txt_CodSocieteERP"), CalreVo.Controls.VSTextBox).BoxText = "S1"
                                          Dim l_Combo As CalreVo.Controls.VSComboBox = CType(Champ(frm, "_cbo_TypeCube"), CalreVo.Controls.VSComboBox)
                                          Dim l_Coche As CheckBox = CType(Champ(frm, "_chk_Synchroniser"), CheckBox)
                                          For Each l_TypeCube As eTypeCube In l_Tables.Keys
                                              l_Combo.SelectedValue = CInt(l_TypeCube)
                                              l_Coche.Checked = True
                                          Next
                                          For Each l_TypeCube As eTypeCube In {eTypeCube.Prixrevient, eTypeCube.Devis}
                                              l_Combo.SelectedValue = CInt(l_TypeCube)
                                              l_Resultat.Add(l_TypeCube.ToString & "=" & l_Coche.Checked.ToString)
                                          Next
                                          Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Devis, False, False)
                                          l_Resultat.Add(String.Join(" ", From l_TypeCube In l_Tables.Keys.Concat({eTypeCube.Prixrevient}) Where CBool(l_Cube.Registre_ReadKey(l_TypeCube.ToString & "Synchroniser", "False", False)) Select l_Nom = l_TypeCube.ToString))
                                          CType(Champ(frm, "_btn_MAJ"), Button).PerformClick()
                                          frm.Close()
                                      End Using
                                      l_Resultat.Add(String.Join(" ", From l_Table In l_Tables Select l_Table.Value & "=" & claAppCubeProvider.NewCube(_Base.Bag, l_Table.Key, False, False).Count_NbEnr_Table(l_Table.Value)))
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function

        ''' <summary>
        ''' A salesperson in the cube's tables; then frmCubeMaj's data import (Importer (XML)) confirmed
        ''' and its file dialog cancelled: the salespeople left in the cube.
        ''' </summary>
        Public Function Importer_Cube_Annule() As String
            Return f_Sans_Message(Function()
                                      Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False)
                                      Dim l_ds As New DataSet
                                      l_ds.Tables.Add("crmk_commercial")
                                      Dim l_App As New claAppGenerique(1, 1)
                                      l_App.Fill_Liste_Generique_Triee(l_ds, "cod_commercial")
                                      Dim l_Row As DataRow = l_App.Add_Row_Liste_Generique(l_ds, 1)
                                      l_Row("cod_commercial") = "C9"
                                      l_Row("lib_commercial") = "Commercial 9"
                                      Assert.True(l_Cube.Ecriture_Dataset(l_ds, "crmk_commercial"), l_Cube.ErrorMsg)
                                      Dim l_User As Object = GetType(ReflexClient.frmCube).Assembly.GetType("ReflexClient.Global").GetField("g_WinUser").GetValue(Nothing)
                                      l_User.GetType.GetMethod("f_Autoriser_Toutes_Options_Cube", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_User, Nothing)
                                      _Importer_Cube = True
                                      Try
                                          Using frm As New ReflexClient.frmCubeMaj
                                              Assert.True(frm.Formulaire_Configurer(_Base.Bag, False))
                                              frm.Show()
                                              CType(Champ(frm, "_ongr_PrilezaMajCube"), TabControl).SelectedTab = CType(Champ(frm, "_ong_ConfigCube"), TabPage)
                                              CType(Champ(frm, "_ongr_SourcesEtCubes"), TabControl).SelectedTab = CType(Champ(frm, "_ong_ImportExport"), TabPage)
                                              CType(Champ(frm, "_btn_ImporterCubeXML"), Button).PerformClick()
                                              frm.Close()
                                          End Using
                                      Finally
                                          _Importer_Cube = False
                                      End Try
                                      Return "crmk_commercial=" & l_Cube.Count_NbEnr_Table("crmk_commercial")
                                  End Function)
        End Function

        ''' <summary>
        ''' frmCubeMaj's data export (Exporter (XML)), then its data import (Importer (XML)) from that
        ''' export: the invoices counted before and after, and its last message.
        ''' </summary>
        Public Function Importer_Cube_Exporte() As String()
            Return f_Sans_Message(Function()
                                      Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False)
                                      Dim l_Resultat As New List(Of String) From {"crmk_facture=" & l_Cube.Count_NbEnr_Table("crmk_facture")}
                                      Dim l_User As Object = GetType(ReflexClient.frmCube).Assembly.GetType("ReflexClient.Global").GetField("g_WinUser").GetValue(Nothing)
                                      l_User.GetType.GetMethod("f_Autoriser_Toutes_Options_Cube", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_User, Nothing)
                                      _Importer_Cube = True
                                      Try
                                          Using frm As New ReflexClient.frmCubeMaj
                                              Assert.True(frm.Formulaire_Configurer(_Base.Bag, False))
                                              frm.Show()
                                              CType(Champ(frm, "_ongr_PrilezaMajCube"), TabControl).SelectedTab = CType(Champ(frm, "_ong_ConfigCube"), TabPage)
                                              CType(Champ(frm, "_ongr_SourcesEtCubes"), TabControl).SelectedTab = CType(Champ(frm, "_ong_ImportExport"), TabPage)
                                              CType(Champ(frm, "_btn_ExporterCubeXML"), Button).PerformClick()
                                              _Fichier_Import = IO.Path.Combine(IO.Directory.GetDirectories(l_Cube.RepertoireSauvegardeCube & "\Export-XML").Max, "init_crmk_facture.xml")
                                              CType(Champ(frm, "_btn_ImporterCubeXML"), Button).PerformClick()
                                              frm.Close()
                                          End Using
                                      Finally
                                          _Importer_Cube = False
                                          If _Fichier_Import IsNot Nothing Then IO.Directory.Delete(IO.Path.GetDirectoryName(_Fichier_Import), True)
                                          _Fichier_Import = Nothing
                                      End Try
                                      l_Resultat.Add("crmk_facture=" & l_Cube.Count_NbEnr_Table("crmk_facture"))
                                      l_Resultat.Add(_Messages.Last)
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function

        Public Function Configurer() As String()
            Return f_Sans_Message(Function()
                                      Dim frm As ReflexClient.frmCube = f_Calculer()
                                      CType(Champ(frm, "_btn_ts_Actions_Configurer"), ToolStripButton).PerformClick()
                                      Dim l_Resultat As String() = {f_Tableau(frm), String.Join(" ", _Messages)}
                                      frm.Close()
                                      Return l_Resultat
                                  End Function)
        End Function

        Public Function Configurer_Limite_Vide() As String()
            _Limite_Vide = True
            Try
                Return Configurer()
            Finally
                _Limite_Vide = False
            End Try
        End Function

        Public Function Enregistrer_Rouvrir_Supprimer() As String()
            Return f_Sans_Message(Function()
                                      ' Reset of the cube's saved tables, as frmMain.Cube_RAZ_Fichiers does
                                      claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False).RAZ_Fichiers_Cube()
                                      Dim frm As ReflexClient.frmCube = f_Calculer()
                                      CType(Champ(frm, "_mnu_Enregistrer"), ToolStripMenuItem).PerformClick()
                                      frm.Close()
                                      ' The list of the cube screen, as frmMain.Cube_Recharger_Liste_Fichiers reads it
                                      Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False)
                                      Dim l_Resultat As New List(Of String) From {String.Join(" ", From l_Row As DataRow In l_Cube.dt_ListeModeles.Rows Select l_Row("nom"))}
                                      If l_Cube.dt_ListeModeles.Rows.Count = 1 Then
                                          Dim l_Fichier As String = CStr(l_Cube.dt_ListeModeles.Rows(0)("fichier"))
                                          frm = f_Ouvrir(l_Fichier)
                                          l_Resultat.Add(f_Tableau(frm))
                                          frm.Close()
                                          l_Cube.Supprimer_Fichier_Cube(l_Fichier)
                                      End If
                                      l_Resultat.Add(String.Join(" ", From l_Row As DataRow In claAppCubeProvider.NewCube(_Base.Bag, eTypeCube.Facture, False, False).dt_ListeModeles.Rows Select l_Row("nom")))
                                      l_Resultat.Add(String.Join(" ", _Messages))
                                      Return l_Resultat.ToArray
                                  End Function)
        End Function
    End Class

End Class

''' <summary>
''' frmCubeMaj ("Synchroniser les cubes"), opened as frmMain.Cube_Show_Fenetre_Synchro opens it, in a
''' program domain of its own: its run updates the local cube tables.
''' </summary>
Public Class CubeMajTests
    Implements IClassFixture(Of CubeFormTests.Domaine)

    Private ReadOnly _Fenetre As CubeFormTests.Fenetre

    Public Sub New(ByVal p_Domaine As CubeFormTests.Domaine)
        _Fenetre = p_Domaine.Fenetre
    End Sub

    ''' <summary>
    ''' Synchroniser ticked for the four plug-in cubes one after another: each cube keeps its own tick
    ''' (not the one of the cube shown before it), and one run updates the four cubes from the ERP.
    ''' </summary>
    <Fact>
    Public Sub Synchroniser_Garde_La_Coche_De_Chaque_Cube_Et_Les_Met_A_Jour()
        Assert.Equal({"Prixrevient=False", "Devis=True", "Devis Commande Facture Achat", "crmk_devis=1 crmk_commande=1 crmk_facture=1 crmk_commande_ach=1"},
                     _Fenetre.Synchroniser())
    End Sub

    ''' <summary>The data import confirmed, then its file dialog cancelled: the cube keeps its data.</summary>
    <Fact>
    Public Sub Importer_Annule_Garde_Le_Cube()
        Assert.Equal("crmk_commercial=1", _Fenetre.Importer_Cube_Annule())
    End Sub

    ''' <summary>The cube exported, then imported back from that export: it holds each invoice once, as before.</summary>
    <Fact>
    Public Sub Importer_Remplace_Les_Factures_Du_Cube()
        Dim l_Compte As String() = _Fenetre.Importer_Cube_Exporte()
        Assert.Equal({l_Compte(0), ": Import du cube réalisé avec succès."}, l_Compte.Skip(1))
    End Sub

End Class

''' <summary>
''' The opportunity cube on five opportunities dated in 2025 and 2026 (salespeople 1, 2 and 12), in a
''' program domain of its own: its date axes, its sort by total and its print.
''' </summary>
Public Class CubeOpportDatesTests
    Implements IClassFixture(Of CubeFormTests.Domaine)

    Private ReadOnly _Fenetre As CubeFormTests.Fenetre

    Public Sub New(ByVal p_Domaine As CubeFormTests.Domaine)
        _Fenetre = p_Domaine.Fenetre
    End Sub

    ''' <summary>
    ''' The year, quarter and month axes split the data by the opportunities' dates; with the fiscal year
    ''' starting in April (offset 3), March 2026 stands in the fiscal year of April 2025, and the years N and
    ''' N-1 (N forced to 2026) keep their fiscal year alone.
    ''' </summary>
    <Fact>
    Public Sub Cube_Opport_Axes_Dates_Partagent_Par_La_Date()
        Assert.Equal({"id_commercial;2025;2026;Total général 1=380=120=500|2=70=230=300|12==700=700|Total général=450=1,050=1,500",
                      "id_commercial;Trim. 1;Trim. 2;Trim. 4;Total général 1=120=380==500|2=230==70=300|12==700==700|Total général=350=1,080=70=1,500",
                      "id_commercial;March;April;May;December;Total général 1=120=380===500|2=230===70=300|12===700==700|Total général=350=380=700=70=1,500",
                      "id_commercial;2025;2026;Total général 1=500==500|2=300==300|12==700=700|Total général=800=700=1,500",
                      "id_commercial;2026;Total général 12=700=700|Total général=700=700",
                      "id_commercial;2025;Total général 1=500=500|2=300=300|Total général=800=800", ""},
                     _Fenetre.Opport_Dates({"Date-Y:0", "Date-QQ:0", "Date-MMM:0", "Date-Y:3", "Date-Y0:3", "Date-Y1:3"}))
    End Sub

    ''' <summary>Sorted by its totals, descending, from the menu of a row header: the totals stay.</summary>
    <Fact>
    Public Sub Cube_Opport_Trie_Par_Total_Garde_Les_Totaux()
        Assert.Equal({"12==700=700|1=380=120=500|2=70=230=300|Total général=450=1,050=1,500", ""}, _Fenetre.Opport_Trier("Sous-totaux"))
    End Sub

    ''' <summary>The printed cube shows its captions (the first one cut at the cell's width), its rows, their values and the totals.</summary>
    <Fact>
    Public Sub Cube_Opport_Imprime_Ses_Cellules()
        Assert.Equal({"id_commerci 2025 2026 Total général", "1 380 120 500", "2 70 230 300", "12 700 700", "Total général 450 1,050 1,500", ""},
                     _Fenetre.Opport_Imprimer())
    End Sub

End Class
