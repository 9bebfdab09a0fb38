Imports System.Reflection

''' <summary>
''' The cube window opened as frmMain's cube screen opens it (Cube_Show_Formulaire), on a client
''' base of the stand-in whose invoice cube holds rows: the user puts the salesperson on the rows
''' and the year on the columns, ticks the total line, calculates, then asks for the chart.
''' </summary>
Public Class CubeFormTests

    Private Shared ReadOnly _Fenetre As Fenetre = Fenetre.Creer()

    <Fact>
    Public Sub Cube_Facture_Tableau_Et_Graphique_Montrent_Les_Lignes()
        Assert.Equal({"C1=30 €=30 €|C2=5 €=5 €|Total général=35 €=35 €", "30 5", ""}, _Fenetre.Ouvrir_Cube_Facture())
    End Sub

    Public Class Fenetre
        Inherits MarshalByRefObject

        Private ReadOnly _Messages As New List(Of String)

        ''' <summary>In a domain whose base ends with its separator, as CubeProviderTests.Programme.</summary>
        Public Shared Function Creer() As Fenetre
            Dim l_Setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar}
            Return CType(AppDomain.CreateDomain("ReflexClient", Nothing, l_Setup).CreateInstanceAndUnwrap(GetType(Fenetre).Assembly.FullName, GetType(Fenetre).FullName), Fenetre)
        End Function

        ''' <summary>Closes the message boxes, keeping their text, so that the test goes on.</summary>
        Private Function f_Sans_Message(Of T)(ByVal p_Action As Func(Of T)) As T
            Using l_Minuterie As New Timer With {.Interval = 300}
                AddHandler l_Minuterie.Tick, Sub()
                                                 For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                                     If l_Form.GetType.Name.Contains("MessageBox") Then
                                                         _Messages.Add(l_Form.Text & ": " & CStr(l_Form.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(l_Form)))
                                                         l_Form.Close()
                                                     End If
                                                 Next
                                             End Sub
                l_Minuterie.Start()
                Return p_Action()
            End Using
        End Function

        Private Shared Function Champ(ByVal p_Objet As Object, ByVal p_Nom As String) As Object
            Return p_Objet.GetType.GetField(p_Nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(p_Objet)
        End Function

        Public Function Ouvrir_Cube_Facture() As String()
            Return f_Sans_Message(AddressOf f_Ouvrir_Cube_Facture)
        End Function

        Private Function f_Ouvrir_Cube_Facture() As String()
            Using l_Base As New BaseFixture
                ' Invoice lines, written as the cube update writes them
                Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(l_Base.Bag, eTypeCube.Facture, False, False)
                Dim l_ds As New DataSet
                l_ds.Tables.Add("crmk_facture")
                Dim l_App As New claAppGenerique(1, 1)
                l_App.Fill_Liste_Generique_Triee(l_ds, "num_facture")
                For Each l_Ligne As Object() In {New Object() {"F1", "C1", 10D}, New Object() {"F2", "C1", 20D}, New Object() {"F3", "C2", 5D}}
                    Dim l_Row As DataRow = l_App.Add_Row_Liste_Generique(l_ds, 1)
                    l_Row("num_facture") = l_Ligne(0)
                    l_Row("cod_commercial") = l_Ligne(1)
                    l_Row("prix_vente_dev") = l_Ligne(2)
                    l_Row("date_facture") = New Date(2026, 3, 2)
                Next
                Assert.True(l_Cube.Ecriture_Dataset(l_ds, "crmk_facture"), l_Cube.ErrorMsg)

                ' What the login leaves for the cube window: the application layer and a user of environment 1
                Dim l_Global As Type = GetType(ReflexClient.frmCube).Assembly.GetType("ReflexClient.Global")
                l_Global.GetField("g_AppLayer").SetValue(Nothing, l_Base.AppLayer)
                l_Base.Bag.UserProfile.EnvironnementDefini = True
                l_Base.Bag.UserGlobalSettings = New claUserGlobalSettings(l_Base.Bag.GlobalInfo) ' as the bag's constructor makes them
                Dim l_User As New ReflexClient.claWinUser(l_Base.Bag)
                l_Global.GetField("g_WinUser").SetValue(Nothing, l_User)
                l_Base.AppLayer.UserBaseSettings.Load_File_Of_Base(l_Base.AppLayer.Nom_BaseClient) ' as ClaAppLayer.Initialize
                l_Base.AppLayer.UserBaseSettings.Load_User(l_User.ID_Env, l_User.Option_CRM_Acceder)

                ' frmMain.Cube_Show_Formulaire for a new cube of the invoice screen
                Dim frm As New ReflexClient.frmCube
                frm._Contexte_TypeCube = eTypeCube.Facture
                frm._Contexte_AppelDepuisFicheSociete = False
                frm._Contexte_CodeSociete = ""
                frm._Contexte_NomFichier = ""
                Assert.True(frm.Formulaire_Configurer(l_Base.Bag), String.Join(" ", _Messages))
                frm.Formulaire_Afficher(True)

                ' The salesperson on the rows, then Calculate and Chart of the tool bar
                frm.Construction_Deplacer_DispoVersAxe("cod_commercial", "pan_R0")
                frm.Construction_Deplacer_DispoVersAxe("Date-Y", "pan_C0")
                CType(Champ(frm, "_Chk_Sum_R_Report"), CheckBox).Checked = True ' 'Ligne Total'
                CType(Champ(frm, "_Chk_Sum_C_Report"), CheckBox).Checked = True ' 'Colonne Total', which the chart of the rows asks for
                CType(Champ(frm, "_btn_ts_Actions_Calculer"), ToolStripButton).PerformClick()
                Dim l_Table As DataTable = CType(Champ(frm, "_vs_Cube"), CalreVo.Controls.VSCube).ReportTable
                Dim l_Resultat As New List(Of String) From {String.Join("|", From l_Row As DataRow In l_Table.Rows Select String.Join("=", l_Row.ItemArray))}
                CType(Champ(frm, "_chk_HistoInverser"), CheckBox).Checked = True ' the salespeople along the chart's axis
                CType(Champ(frm, "_btn_ts_Actions_Graphique"), ToolStripButton).PerformClick()
                Dim l_Graphe As ZedGraph.ZedGraphControl = CType(Champ(frm, "_zgh"), ZedGraph.ZedGraphControl)
                l_Resultat.Add(If(l_Graphe Is Nothing, "", String.Join(" ", From l_Barre In l_Graphe.GraphPane.CurveList.OfType(Of ZedGraph.BarItem), i In Enumerable.Range(0, l_Barre.Points.Count) Select l_Barre.Points(i).Y)))
                ' The hidden keys of the settings' encryption show their message; any other message is a fault.
                l_Resultat.Add(String.Join(" ", _Messages.Where(Function(m) Not m.Contains("Longueur clé"))))
                frm.Close()
                Return l_Resultat.ToArray
            End Using
        End Function
    End Class

End Class
