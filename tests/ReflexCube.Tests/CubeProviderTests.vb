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

        Public Function Autoriser_Toutes_Options() As String()
            f_Sans_Message(Function()
                               claAppCubeProvider.Autoriser_Toutes_Options_Cube(_Bag)
                               Return True
                           End Function)
            Return {String.Join(" ", claAppCubeProvider.Liste_Cube_Licence), String.Join(" ", claAppCubeProvider.Liste_Cube_Synchro)}
        End Function
    End Class

End Class
