' One test at a time: Mono's Windows Forms and its loading of assemblies are not safe across the
' threads of parallel tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program asks claAppCubeProvider for a cube by its type: the provider loads
''' cube\ReflexCube(Name).dll under the application base and makes the class claAppCube(Name).
''' The build copies the plug-ins into cube\ beside these tests as it does beside ReflexClient.exe.
''' </summary>
Public Class CubeProviderTests

    Private Shared ReadOnly _Programme As Programme = Programme.Creer()

    <Theory>
    <InlineData(eTypeCube.Facture, "ClaAppCubeFacture", "crmk_facture", "id_env;num_facture;lig_facture", eTypeCube.NULL, False)>
    <InlineData(eTypeCube.Devis, "claAppCubedevis", "crmk_devis", "id_env;num_devis;lig_devis", eTypeCube.NULL, False)>
    <InlineData(eTypeCube.Commande, "ClaAppCubeCommande", "crmk_commande", "id_env;num_commande;lig_commande", eTypeCube.NULL, False)>
    <InlineData(eTypeCube.Achat, "claAppCubeAchat", "crmk_commande_ach", "id_env;num_commande_ach;lig_commande_ach", eTypeCube.NULL, False)>
    <InlineData(eTypeCube.Prixrevient, "ClaAppCubePrixrevient", "crmk_commande", "id_env;num_commande;lig_commande", eTypeCube.Commande, True)>
    Public Sub NewCube_Scan_Charge_Le_Cube_Depuis_Son_Fichier(ByVal p_TypeCube As eTypeCube, ByVal p_Classe As String, ByVal p_Table As String,
                                                            ByVal p_Cle As String, ByVal p_Parent As eTypeCube, ByVal p_MesuresERP As Boolean)
        Assert.Equal({p_Classe, CShort(p_TypeCube).ToString, p_Table, p_Cle, CShort(p_Parent).ToString, p_MesuresERP.ToString},
                     _Programme.Scanner(p_TypeCube))
    End Sub

    ''' <summary>
    ''' As at the program's start without licence options: every cube whose file is there is
    ''' licensed, and a cube filled with its parent's table (cost prices) is left out of the synchro.
    ''' </summary>
    <Fact>
    Public Sub Toutes_Options_Listent_Les_Cubes_Et_Leur_Synchro()
        Assert.Equal({"Devis Commande Facture Achat Prixrevient CRMOpport", "Devis Commande Facture Achat CRMOpport"},
                     _Programme.Autoriser_Toutes_Options())
    End Sub

    ''' <summary>
    ''' As frmCube builds a cube: the invoice cube, made by the provider on a client base of the
    ''' stand-in, takes its fields from its table, writes rows as the update does, then sums its
    ''' default measure by salesperson, with no filter, an advanced filter, then the salespeople
    ''' that its settings restrict it to, and a filter that opens on a date keyword in lower case.
    ''' </summary>
    <Fact>
    Public Sub Cube_Facture_Somme_Les_Lignes_De_La_Base()
        Assert.Equal({"date_facture prix_vente_dev", "C1=30 C2=5", "C2=5", "C1=30", "C1=30 C2=5"}, _Programme.Construire_Cube_Facture())
    End Sub

    ''' <summary>
    ''' Runs the provider in a domain whose base is the tests' folder written as a program's is,
    ''' with its final separator (xunit's own domain leaves it out under Mono): the provider adds
    ''' cube\ to it.
    ''' </summary>
    Public Class Programme
        Inherits MarshalByRefObject

        Public Shared Function Creer() As Programme
            Dim l_Setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar}
            Dim l_Domaine As AppDomain = AppDomain.CreateDomain("ReflexClient", Nothing, l_Setup)
            Return CType(l_Domaine.CreateInstanceAndUnwrap(GetType(Programme).Assembly.FullName, GetType(Programme).FullName), Programme)
        End Function

        ''' <summary>
        ''' Bag made without its constructor, whose licence manager shows a message for its hidden
        ''' keys: a cube reads only the user profile from it.
        ''' </summary>
        Private ReadOnly _Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)

        ''' <summary>
        ''' The application layer that the program makes first reads the display language.
        ''' </summary>
        Public Sub New()
            _Bag.UserProfile = New claUserProfile
            _Bag.UserProfile.Id_Env = 1
            Dim l_AppLayer As New ClaAppLayer(_Bag)
        End Sub

        ''' <summary>
        ''' The provider tells of a failed load in a message box: it is closed, so that the test
        ''' fails instead of waiting.
        ''' </summary>
        Private Shared Function f_Sans_Message(Of T)(ByVal p_Action As Func(Of T)) As T
            Using l_Minuterie As New Timer With {.Interval = 500}
                AddHandler l_Minuterie.Tick, Sub()
                                                 For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                                     l_Form.Close()
                                                 Next
                                             End Sub
                l_Minuterie.Start()
                Return p_Action()
            End Using
        End Function

        Public Function Scanner(ByVal p_TypeCube As eTypeCube) As String()
            Dim l_Cube As claAppCubeAbstract = f_Sans_Message(Function() claAppCubeProvider.NewCube_Scan(_Bag, p_TypeCube))
            If l_Cube Is Nothing Then Return Nothing
            With l_Cube.Info
                Return {l_Cube.GetType.Name, .TypeCube.ToString, .NomTableCube, .PrimaryKeyTableCube, .TypeCubeParent.ToString, l_Cube.Config_MesuresERP.ToString}
            End With
        End Function

        Public Function Construire_Cube_Facture() As String()
            Return f_Sans_Message(AddressOf f_Cube_Facture)
        End Function

        Private Function f_Cube_Facture() As String()
            Using l_Base As New BaseFixture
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
                Next
                Assert.True(l_Cube.Ecriture_Dataset(l_ds, "crmk_facture"), l_Cube.ErrorMsg)

                l_Cube.ListeCat = New ArrayList From {"cod_commercial"}
                l_Cube.ListeMesures = New Hashtable From {{"mes00", l_Cube.Info.Def_Measure_FieldName}}
                l_Cube.NomMesureDefaut = l_Cube.Info.Def_Measure_FieldName
                l_Cube.NomChampAxeTemporel = l_Cube.Info.Def_Time_FieldName
                ' Date filters left empty, as frmCube leaves them without a date filter.
                l_Cube.FiltreCategorie_AnneeDeb = "" : l_Cube.FiltreCategorie_AnneeFin = "" : l_Cube.FiltreCategorie_TrimestreDeb = "" : l_Cube.FiltreCategorie_TrimestreFin = ""
                l_Cube.FiltreCategorie_MoisDeb = "" : l_Cube.FiltreCategorie_MoisFin = "" : l_Cube.FiltreCategorie_JourAnDeb = "" : l_Cube.FiltreCategorie_JourAnFin = ""
                l_Cube.FiltreCategorie_JourMoisDeb = "" : l_Cube.FiltreCategorie_JourMoisFin = "" : l_Cube.FiltreCategorie_DateFin = Date.MaxValue
                Dim l_Resultat As New List(Of String) From {l_Cube.Info.Def_Time_FieldName & " " & l_Cube.Info.Def_Measure_FieldName}
                For Each l_Filtre As String() In {({"", ""}), ({"cub.cod_commercial = 'C2'", ""}), ({"", "C1"}), ({"$y(+0) > 2000", ""})}
                    l_Cube.Filtre_Avance = l_Filtre(0)
                    ' The salespeople that the cube's settings restrict it to, read again as after frmCubeConfig.
                    l_Cube.Registre_WriteKey(l_Cube.CleReg_RestrictionCodesERP, l_Filtre(1))
                    l_Cube.MiseAJour_Actualiser_Parametres_Configuration()
                    Dim l_Cumul As New DataSet
                    l_Cube.Fill_Cube(l_Cumul, eDemandeRequeteSQL.renvoyer_Enregistrements)
                    Assert.True(l_Cumul.Tables.Count = 1, l_Cube.ErrorMsg & " " & l_Cube.LastRequest)
                    l_Resultat.Add(String.Join(" ", From l_Row As DataRow In l_Cumul.Tables(0).Rows Order By l_Row("cod_commercial") Select l_Row("cod_commercial") & "=" & CDec(l_Row("mes00")).ToString("0")))
                Next
                Return l_Resultat.ToArray
            End Using
        End Function

        Public Function Autoriser_Toutes_Options() As String()
            f_Sans_Message(Function()
                               claAppCubeProvider.Autoriser_Toutes_Options_Cube(_Bag)
                               Return True
                           End Function)
            Return {String.Join(" ", claAppCubeProvider.Liste_Cube_Licence), String.Join(" ", claAppCubeProvider.Liste_Cube_Synchro)}
        End Function
    End Class

End Class
