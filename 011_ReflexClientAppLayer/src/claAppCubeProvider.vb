Imports System.Reflection
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel

''' <summary>
''' Holds one plug-in assembly at a time along with its type list. It also holds the cube lists
''' that Definir_Options_Cube rebuilds.
''' </summary>
Public Class claAppCubeProvider

    Private Shared _AssemblyTypes() As Type          ' les types de l'assembly
    Private Shared _Assembly As Assembly = Nothing            ' le provider (assembly)....
    Private Shared _AssemblyName As String = ""               ' le nom du fichier contenant la definition
    Private Shared _AssemblySubDirectory As String = "cube\"  ' le sous-répertoire du fichier contenant la définition
    Private Shared _Liste_Cube_Dispo As New List(Of eTypeCube)
    Private Shared _Liste_Cube_Synchro As New List(Of eTypeCube)
    Private Shared _Liste_Cube_Licence As New List(Of eTypeCube)
    Private Shared _dt_CubeInfoLicence As New dsCubeSchema.dtCubeInfoDataTable

    Public Shared ReadOnly Property Liste_Cube_Dispo() As List(Of eTypeCube)
        Get
            Return _Liste_Cube_Dispo
        End Get
    End Property
    Public Shared ReadOnly Property Liste_Cube_Licence() As List(Of eTypeCube)
        Get
            Return _Liste_Cube_Licence
        End Get
    End Property
    Public Shared ReadOnly Property Liste_Cube_Synchro() As List(Of eTypeCube)
        Get
            Return _Liste_Cube_Synchro
        End Get
    End Property
    Public Shared ReadOnly Property dt_CubeInfoLicence() As dsCubeSchema.dtCubeInfoDataTable
        Get
            Return _dt_CubeInfoLicence
        End Get
    End Property

    ' Créer un cube métier importable...
    Public Shared Function NewCube(ByVal p_oBag As claBag, ByVal p_TypeCube As eTypeCube, _
                                   ByVal p_DepuisSynchro As Boolean, ByVal p_DepuisFicheSociete As Boolean) As claAppCubeAbstract
        Dim l_NomCube As String = ""
        Dim ob_cube As claAppCubeAbstract = Nothing

        If p_TypeCube = eTypeCube.CRMOpport Then
            'faire test manuel à cause du changement stupide de l'alias de la classe appli liée dans la couche ReflexCX (claAppCubeOpport au lieu de claAppCubeCRMOpport, donc la méthode construite par le code ne marchera pas)
            ob_cube = New ClaAppCubeOpport(p_oBag, p_DepuisSynchro, p_DepuisFicheSociete)
        Else
            ' Enum name X maps to the file ReflexCubeX.dll under cube\ and to the class
            ' claAppCubeX.
            l_NomCube = System.Enum.GetName(GetType(eTypeCube), p_TypeCube)
            Dim l_AssemblyName As String = "ReflexCube" & l_NomCube & ".dll"

            ' fermer / réinitialiser l'assembly si le cube demandé fait partie d'un autre assembly
            If Not (_Assembly Is Nothing) AndAlso l_AssemblyName <> _AssemblyName Then
                _Assembly = Nothing
            End If

            _AssemblyName = l_AssemblyName
            ob_cube = CType(f_ProviderAssembly_NewObject(("claAppCube" & l_NomCube), New Object() {p_oBag, p_DepuisSynchro, p_DepuisFicheSociete}), claAppCubeAbstract)
        End If


        ' Returns Nothing for a cube that is not ready as well as for any load or creation
        ' failure. The failures have already shown a message box.
        If Not ob_cube Is Nothing AndAlso ob_cube.IsReady Then
            Return ob_cube
        Else
            Return Nothing
        End If

    End Function
    ' créer une instance de cube métier pour inspection
    Public Shared Function NewCube_Scan(ByVal p_oBag As claBag, ByVal p_TypeCube As eTypeCube) As claAppCubeAbstract
        Dim l_NomCube As String = ""
        Dim ob_cube As claAppCubeAbstract = Nothing

        If p_TypeCube = eTypeCube.CRMOpport Then
            'faire test manuel à cause du changement stupide de l'alias de la classe appli liée dans la couche ReflexCX (claAppCubeOpport au lieu de claAppCubeCRMOpport, donc la méthode construite par le code ne marchera pas)
            ob_cube = New ClaAppCubeOpport(p_oBag)
        Else
            l_NomCube = System.Enum.GetName(GetType(eTypeCube), p_TypeCube)
            ' Always clears the cached assembly, so each scan reloads the file and re-reads
            ' its types.
            _Assembly = Nothing
            _AssemblyName = "ReflexCube" & l_NomCube & ".dll"
            ob_cube = CType(f_ProviderAssembly_NewObject(("claAppCube" & l_NomCube), New Object() {p_oBag}), claAppCubeAbstract)
        End If

        If Not ob_cube Is Nothing AndAlso ob_cube.IsReady Then
            Return ob_cube
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the licensed list, the synchro list and the info table from scratch. A cube is
    ''' licensed when the option for its token is greater than 0.
    ''' </summary>
    Public Shared Sub Definir_Options_Cube(ByVal p_oBag As claBag, ByVal p_ChaineOptions As claChaineOptions)
        Dim i_TypeCube As Short
        Dim i_NumOptInCode_DevCfg As Integer
        Dim i_NumJeton As Integer
        Dim b_Actif As Boolean

        ' verifier la licence, faire la liste des fonctionnalités activées
        f_Charger_Cube_Dispo()
        ' vider la liste
        _Liste_Cube_Licence.Clear()
        _Liste_Cube_Synchro.Clear()
        _dt_CubeInfoLicence.Clear()
        For Each i_TypeCube In _Liste_Cube_Dispo
            ' Token = 3 + 2 × type value. Type 1 gives 5, and type 4 gives 11.
            i_NumJeton = Convertir_TypeCube_NumJeton(CType(i_TypeCube, eTypeCube))
            i_NumOptInCode_DevCfg = p_ChaineOptions.GetOptionJeton(i_NumJeton)
            b_Actif = (i_NumOptInCode_DevCfg > 0)

            f_Activer_1_Cube(p_oBag, i_TypeCube, b_Actif)
        Next

    End Sub

    ''' <summary>
    ''' Clears nothing. It only activates available cubes that are not yet in the licensed list.
    ''' </summary>
    Public Shared Sub Autoriser_Toutes_Options_Cube(ByVal p_oBag As claBag)
        Dim i_TypeCube As Short

        ' verifier la licence, faire la liste des fonctionnalités activées
        f_Charger_Cube_Dispo()
        For Each i_TypeCube In _Liste_Cube_Dispo
            If Not _Liste_Cube_Licence.Contains(CType(i_TypeCube, eTypeCube)) Then
                f_Activer_1_Cube(p_oBag, CType(i_TypeCube, eTypeCube), True)
            End If
        Next

    End Sub

    'Activer 1 cube
#Region "méthodes privées qui gèrent le chargement des cubes dans la licence"

    Public Shared Function Convertir_TypeCube_NumJeton(ByVal p_Id_TypeCube As StorageArea.eTypeCube) As Integer
        Return 3 + CInt(p_Id_TypeCube) * 2
    End Function

    Public Shared Sub f_Activer_1_Cube(ByVal p_oBag As claBag, ByVal p_Id_TypeCube As eTypeCube, ByVal p_Activer As Boolean)
        Dim ob_cube As claAppCubeAbstract

        ' CRMOpport lives in this assembly and needs no file.
        If p_Id_TypeCube <> eTypeCube.CRMOpport Then
            Dim l_NomCube As String
            Dim l_AssemblyName As String
            l_NomCube = System.Enum.GetName(GetType(eTypeCube), p_Id_TypeCube)
            l_AssemblyName = "ReflexCube" & l_NomCube & ".dll"

            ' éviter l'appel de assembly.loadFrom en contrôlant le fichier avant 
            Dim l_AssemblyFileName As String = System.AppDomain.CurrentDomain.BaseDirectory & _AssemblySubDirectory & l_AssemblyName
            ' A missing DLL skips the cube silently. Without this check,
            ' f_Charger_ProviderAssembly would show an error box.
            If Dir(l_AssemblyFileName, FileAttribute.Normal) = "" Then Exit Sub
        End If

        ob_cube = claAppCubeProvider.NewCube_Scan(p_oBag, p_Id_TypeCube)
        If ob_cube Is Nothing Then Exit Sub

        'renseigner les informations sur le cube métier dans la variable générique dérivée de la base de données
        If p_Activer Then
            _Liste_Cube_Licence.Add(p_Id_TypeCube)
            _dt_CubeInfoLicence.ImportRow(ob_cube.Info)
        End If

        'sauvegarder une liste des cube "Synchro", c'est à dire les cube sont les données sont paramétrées avec une synchro automatique
        '--> les cubes secondaires n'ont pas besoin d'être compris dans la synchro
        If ob_cube.Info.TypeCubeParent = 0 AndAlso Not _Liste_Cube_Synchro.Contains(p_Id_TypeCube) Then
            _Liste_Cube_Synchro.Add(p_Id_TypeCube)
        End If

    End Sub

    Public Shared Sub f_Charger_Cube_Dispo()
        Dim l_type As String
        Dim l_enum As Short
        Dim cpt As Integer
        Dim l_ListeTypeCube() As String

        _Liste_Cube_Dispo.Clear()

        l_ListeTypeCube = System.Enum.GetNames(GetType(eTypeCube))

        For cpt = 0 To l_ListeTypeCube.Length - 1
            l_type = l_ListeTypeCube(cpt)
            l_enum = CType(System.Enum.Format(GetType(eTypeCube), System.Enum.Parse(GetType(eTypeCube), l_type), "d"), Int16)
            ' Enum values of 0 or below are never offered as cubes.
            If l_enum > 0 Then
                _Liste_Cube_Dispo.Add(CType(l_enum, eTypeCube))
            End If
        Next

    End Sub

    Public Shared Function f_Charger_ProviderAssembly() As Boolean
        Dim l_AssemblyFileName As String

        ' Cleared first so that a failed load leaves Nothing, and the next
        ' f_ProviderAssembly_NewObject call tries again.
        _Assembly = Nothing

        l_AssemblyFileName = System.AppDomain.CurrentDomain.BaseDirectory & _AssemblySubDirectory & _AssemblyName
        If Dir(l_AssemblyFileName, FileAttribute.Normal) = "" Then
            MsgBox("Internal error : " & l_AssemblyFileName & " not found", MsgBoxStyle.Critical)
            Return False
        End If

        Try
            _Assembly = System.Reflection.Assembly.LoadFrom(l_AssemblyFileName)
        Catch
            MsgBox("Internal error : loading " & l_AssemblyFileName & " failed", MsgBoxStyle.Critical)
            Return False
        End Try

        _AssemblyTypes = _Assembly.GetTypes()

        Return True

    End Function
    ''' <summary>
    ''' Takes the first type whose name matches without regard to case, ignoring the namespace.
    ''' A Nothing argument array calls the parameterless constructor.
    ''' </summary>
    Public Shared Function f_ProviderAssembly_NewObject(ByVal p_ClassName As String, ByVal p_Arg() As Object) As Object
        Dim l_TypeFound As Boolean = False
        Dim l_ClassType As Type = Nothing
        Dim l_errormsg As String
        Dim l_object As Object

        If _Assembly Is Nothing Then
            If Not f_Charger_ProviderAssembly() Then Return Nothing
        End If

        'récupérer la class correspondante dans la liste des classes
        For Each l_ClassType In _AssemblyTypes
            ' verifier que c'est la bonne classe
            If String.Compare(l_ClassType.Name, p_ClassName, True) = 0 Then
                l_TypeFound = True
                Exit For
            End If
        Next

        ' verifier que la classe a été trouvée
        If Not l_TypeFound Then
            MsgBox("Internal error : Class " & p_ClassName & " not found in " & _AssemblyName, MsgBoxStyle.Critical)
            Return Nothing
        End If

        ' creer l'instance de la classe et retourner cette instance...
        Try
            If p_Arg Is Nothing Then
                l_object = Activator.CreateInstance(l_ClassType)
            Else
                ' The constructor is chosen by the arguments: three for a full cube, one for a
                ' scan.
                l_object = Activator.CreateInstance(l_ClassType, p_Arg)
            End If

        Catch ex As Exception
            l_errormsg = "Internal error : Create instance of class " & p_ClassName & " failed in " & _AssemblyName & vbCrLf & ex.Message
            MsgBox(l_errormsg, MsgBoxStyle.Critical)
            Return Nothing
        End Try

        Return l_object

    End Function
#End Region

End Class
