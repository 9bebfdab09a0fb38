' Selects and drives a client-specific ERP data layer (claDataERPAbstract) for one environment,
' then exposes what it read from the connected base. Connexion_Base releases any previous data
' layer and builds a new one through Initialize_DataERP. Two client types are built directly; any
' other type is instantiated by reflection from a ReflexClient_<name>.dll in the application
' folder. It then initializes the layer, checks the base identifier, caches registry values and
' compares the stored base version with claDataBaseScripts.VersionBaseActuelle. The connection
' flags and cached values are the shared state behind the properties; Fill_Liste_Param needs a
' successful connection, and Terminate releases the layer.
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports System.Data.SqlClient
Imports System.Reflection
Imports VSDocHelp = VSDoc7.VSDocHelp

Public Class claAppERP

  Public ReadOnly Property ErrorMsg() As String
    Get
      Return _ErrorMsg
    End Get
  End Property
  Public ReadOnly Property DataERP() As claDataERPAbstract
    Get
      Return _DataERP
    End Get
  End Property
  Public ReadOnly Property Nom_Base() As String
    Get
      Return _Nom_Base
    End Get
  End Property
  Public ReadOnly Property Registry_Id_base() As Integer
    Get
      Return _Registry_Id_base
    End Get
  End Property
  Public ReadOnly Property Registry_Cli_Owner() As String
    Get
      Return _Registry_Cli_Owner
    End Get
  End Property
  Public ReadOnly Property Registry_Version_Base() As String
    Get
      Return _Registry_Version_Base
    End Get
  End Property
  Public ReadOnly Property Registry_Version_Base_Cube() As String
    Get
      Return _Registry_Version_Base_Cube
    End Get
  End Property
  Public ReadOnly Property Base_Initialisee() As Boolean
    Get
      Return _Base_Initialisee
    End Get
  End Property
  Public ReadOnly Property Base_Connectee() As Boolean
    Get
      Return _Base_Connectee
    End Get
  End Property
  Public ReadOnly Property Type_Client() As String
    Get
      Return _Type_Client
    End Get
  End Property

  ''' <summary>
  ''' Caches the last loaded plugin assembly and its file name, so f_DataERP_NewObject reloads only
  ''' when a different file is requested.
  ''' </summary>
  Private _AssemblyERP As Assembly
  Private _AssemblyERPName As String = ""
  Private _DataERP As claDataERPAbstract
  Private _Id_env As Integer
  Private _Cod_ERP_Env As String = ""
  Private _Nom_Base As String = ""
  Private _Base_Initialisee As Boolean = False
  Private _Base_Connectee As Boolean = False
  Private _Type_Client As String = ""
  ''' <summary>
  ''' -1 means no identifier has been read yet, the same sentinel Connexion_Base tests on Id_Base.
  ''' </summary>
  Private _Registry_Id_base As Integer = CInt("-1")
  Private _Registry_Cli_Owner As String = ""
  ''' <summary>
  ''' "-1" is kept until f_Charger_Infos_Base runs, and it is also the value used when the registry
  ''' key is missing.
  ''' </summary>
  Private _Registry_Version_Base As String = "-1"
  Private _Registry_Version_Base_Cube As String = "-1"
  Private _ErrorMsg As String = ""

  ''' <summary>
  ''' The environment id and ERP code are handed to every data layer created later; no data layer
  ''' exists until Connexion_Base or Initialize_DataERP runs.
  ''' </summary>
  Public Sub New(ByVal p_Id_env As Integer, ByVal p_Cod_ERP_Env As String)
    _Id_env = p_Id_env
    _Cod_ERP_Env = p_Cod_ERP_Env
    _DataERP = Nothing
    _ErrorMsg = ""
  End Sub

  Public Function Connexion_Base(ByVal p_BaseInfo As claDataBaseInfo) As Boolean

    Const c_Titre As String = ""

    ' The old layer is terminated and the flags are reset first, so a failure further down leaves
    ' the object disconnected rather than holding the previous base.
    If Not _DataERP Is Nothing Then
      _DataERP.Terminate()
      _DataERP = Nothing
    End If
    _Base_Connectee = False
    _Type_Client = ""

    ' For types other than the built-in ones, Nom_Base names the plugin file: a base named Abc
    ' loads ReflexClient_Abc.dll.
    If Not Initialize_DataERP(p_BaseInfo.Type_Client, p_BaseInfo.Nom_Base) Then
      MsgBox(g_Local.GetText("_#0118", "La connexion avec la base ERP n'a pas pu être réalisée !"), MsgBoxStyle.Critical, "Connexion")
      Return (False)
    End If

    If Not _DataERP.Initialize(p_BaseInfo) Then
      MsgBox(g_Local.GetText("_#0118", "La connexion avec la base ERP n'a pas pu être réalisée !"), MsgBoxStyle.Critical, "Connexion")
      Return (False)
    End If

    ' Set before the identifier and version checks, so a False return after this point still
    ' leaves Base_Connectee True and _DataERP alive until Terminate is called.
    _Base_Connectee = True
    _Type_Client = p_BaseInfo.Type_Client

    'CONDITION SUR IDENTIFIANT DE LA BASE
    If _DataERP.Id_Base = -1 Then
      MsgBox(g_Local.GetText("_#0115", "Echec de lecture de l'identifiant de la base lors de la connexion."), MsgBoxStyle.Critical, "Connexion")
      Return False
    End If

    ' Registry values are refreshed only once the identifier check has passed; if it fails, the
    ' properties keep their defaults or the values of an earlier connection.
    Me.f_Charger_Infos_Base(p_BaseInfo.DataBaseName)

    ' Any non-zero comparison rejects the connection. A result of 1 shows the message asking for
    ' the ERP base to be updated, and any other non-zero result shows the message saying the
    ' program is too old.
    If StringTools.Comparer_Versions(_Registry_Version_Base, claDataBaseScripts.VersionBaseActuelle) <> 0 Then
      If StringTools.Comparer_Versions(_Registry_Version_Base, claDataBaseScripts.VersionBaseActuelle) = 1 Then
        MsgBox( _
               g_Local.GetText("_#0444", "Le programme nécessite une base en version %1 et la base ERP est en version %2.", claDataBaseScripts.VersionBaseActuelle, _Registry_Version_Base) _
               & vbCr & g_Local.GetText("_#0120", "La version de votre programme n'est pas en accord avec la version la base de données de l'ERP.") _
               & vbCr & g_Local.GetText("_#0121", "La base de données de l'ERP doit être mise à jour"), _
               MsgBoxStyle.Critical, c_Titre)
      Else
        MsgBox( _
               g_Local.GetText("_#0444", "Le programme nécessite une base en version %1 et la base ERP est en version %2.", claDataBaseScripts.VersionBaseActuelle, _Registry_Version_Base) _
               & vbCr & g_Local.GetText("_#0120", "La version de votre programme n'est pas en accord avec la version la base de données de l'ERP.") _
               & vbCr & g_Local.GetText("_#0445", "Vous ne pouvez pas utiliser cette base avec cette version de programme trop ancienne."), _
               MsgBoxStyle.Critical, c_Titre)
      End If
      Return (False)
    End If

    Return (True)
  End Function

  ''' <summary>
  ''' Matching on the client type is exact and case-sensitive. An existing _DataERP is replaced
  ''' without Terminate being called, which Connexion_Base handles beforehand.
  ''' </summary>
  Public Function Initialize_DataERP(ByVal p_Type_client As String, ByVal p_Nom_base As String) As Boolean

    Select Case p_Type_client

      Case "prileza"
        _DataERP = New claDataERPPrileza(_Id_env, _Cod_ERP_Env)

      Case "prosper"
        _DataERP = New claDataERPProsper(_Id_env, _Cod_ERP_Env)

      Case Else
        ' Example: type "Xyz" with base "Abc" looks in ReflexClient_Abc.dll for a class named
        ' claDataERPxyz, ignoring case, and constructs it with _Cod_ERP_Env as its single
        ' argument.
        _DataERP = CType(Me.f_DataERP_NewObject(p_Nom_base, p_Type_client, _Cod_ERP_Env), claDataERPAbstract)

    End Select
    ' Nothing arrives here only from the reflection branch, when the file, the class or the
    ' constructor fails.
    If _DataERP Is Nothing Then
      Return (False)
    Else
      Return (True)
    End If

  End Function

  ''' <summary>
  ''' A missing file returns False without a message, whereas a file that exists but fails to load
  ''' shows one; either way _AssemblyERP stays Nothing, so the next request tries again.
  ''' </summary>
  Private Function f_DataERP_Charger_Assembly(ByVal p_AssemblyCode As String) As Boolean

    _AssemblyERP = Nothing
    _AssemblyERPName = "ReflexClient_" & p_AssemblyCode & ".dll"

    Dim l_AssemblyPath As String
    l_AssemblyPath = System.AppDomain.CurrentDomain.BaseDirectory & _AssemblyERPName
    ' Dir returns an empty string when no file matches the path.
    If Dir(l_AssemblyPath, FileAttribute.Normal) = "" Then
      Return (False)
    End If

    Try
      _AssemblyERP = Assembly.LoadFrom(l_AssemblyPath)
    Catch
      MsgBox("Internal error : loading " & l_AssemblyPath & " failed", MsgBoxStyle.Critical)
      Return (False)
    End Try

    Return (True)
  End Function

  Private Function f_DataERP_NewObject(ByVal p_AssemblyCode As String, ByVal p_ClassCode As String, ByVal p_Arg As Object) As Object

    ' Both sides are lower-cased before comparison, so the class match ignores case, and the first
    ' matching type in GetTypes order wins.
    Dim l_ClassName As String = "claDataERP" & p_ClassCode.ToLower
    Dim l_Message As String
    Dim l_Instance As Object
    Dim l_ClassFound As Boolean = False

    'Chargement de l'assembly
    Dim l_DataERPType As System.Type = Nothing

    ' The assembly is loaded again whenever p_AssemblyCode names a different file than the one
    ' already loaded; otherwise _AssemblyERP is reused.
    If _AssemblyERP Is Nothing OrElse _AssemblyERPName <> "ReflexClient_" & p_AssemblyCode & ".dll" Then
      If Not Me.f_DataERP_Charger_Assembly(p_AssemblyCode) Then
        Return (Nothing)
      End If
    End If

    ' The loop variable is the outer l_DataERPType, so after Exit For it holds the matched type;
    ' without a match it holds the last type scanned, which is why l_ClassFound is checked.
    For Each l_DataERPType In _AssemblyERP.GetTypes()
      If l_DataERPType.Name.ToLower = l_ClassName Then
        l_ClassFound = True
        Exit For
      End If
    Next

    If Not l_ClassFound Then
      MsgBox("Internal error : Class " & l_ClassName & " not found in " & _AssemblyERPName, MsgBoxStyle.Critical)
      Return (Nothing)
    End If

    Try
      ' With a non-Nothing argument the class needs a constructor taking one parameter of that
      ' type; otherwise CreateInstance throws and the catch below returns Nothing.
      If p_Arg Is Nothing Then
        l_Instance = Activator.CreateInstance(l_DataERPType)
      Else
        l_Instance = Activator.CreateInstance(l_DataERPType, New Object() {p_Arg})
      End If
    Catch ex As Exception
      l_Message = "Internal error : Create instance of class " & l_ClassName & " failed in " & _AssemblyERPName
      MsgBox(l_Message, MsgBoxStyle.Critical)
      Return (Nothing)
    End Try

    Return (l_Instance)

  End Function

  ''' <summary>
  ''' Calling it when no layer exists only resets the flags; the cached registry values and Nom_Base
  ''' are not cleared.
  ''' </summary>
  Public Sub Terminate()
    If Not _DataERP Is Nothing Then
      _DataERP.Terminate()
      _DataERP = Nothing
    End If
    _Base_Connectee = False
    _Type_Client = ""
  End Sub

  ''' <summary>
  ''' Copies identity, owner and version values from the connected layer, defaulting missing keys to
  ''' "" or "-1".
  ''' </summary>
  Private Sub f_Charger_Infos_Base(ByVal p_Nom_Base As String)

    _Nom_Base = p_Nom_Base

    _Registry_Id_base = _DataERP.Id_Base
    _Registry_Cli_Owner = _DataERP.ReadRegistry("cli_owner", "")
    _Registry_Version_Base = _DataERP.ReadRegistry("version_base", "-1")
    _Registry_Version_Base_Cube = _DataERP.ReadRegistry("version_base_cube", "-1")

    _Base_Initialisee = _DataERP.Base_Initialisee

  End Sub

  ''' <summary>
  ''' Both pass-throughs dereference _DataERP directly, so with no layer they raise
  ''' NullReferenceException.
  ''' </summary>
  Public Function Test_Table_Importable(ByVal p_Id_Table As eSchemaTable) As Boolean
    Return _DataERP.Test_Table_Importable(p_Id_Table)
  End Function

  Public Function Test_Table_ERPable(ByVal p_Id_Table As eSchemaTable) As Boolean
    Return _DataERP.Test_Table_ERPable(p_Id_Table)
  End Function

  ''' <summary>
  ''' The dataset is cleared before any check, so a caller that gets False also holds an empty
  ''' dataset.
  ''' </summary>
  Public Function Fill_Liste_Param(ByVal ds As dsParamERP0, ByVal p_id_Table As eSchemaTable) As Boolean

    Dim l_Result As Boolean = True
    _ErrorMsg = ""

    ds.Clear()

    If Not _Base_Connectee Then
      MsgBox("Internal error : Base ERP non connectée")
      Return (False)
    End If

    If _DataERP Is Nothing Then
      MsgBox("Internal error : ERP DataLayer Object is nothing")
      Return (False)
    End If

    Dim l_row As dsParamERP0.param_erpRow
    Select Case p_id_Table
      Case eSchemaTable.crmp_categorie
        l_Result = _DataERP.Fill_Liste_Categorie(ds)

      Case eSchemaTable.crmp_origine
        l_Result = _DataERP.Fill_Liste_Origine(ds)

      Case eSchemaTable.crmp_sect_activite
        l_Result = _DataERP.Fill_Liste_Sect_activite(ds)

      Case eSchemaTable.crmp_commercial
        l_Result = _DataERP.Fill_Liste_Commercial(ds)

      Case eSchemaTable.crmp_suivi_affaire
        l_Result = _DataERP.Fill_Liste_Suivi_affaire(ds)

      Case eSchemaTable.crmp_sect_geo
        l_Result = _DataERP.Fill_Liste_Sect_geo(ds)

      Case eSchemaTable.crmp_mode_reglem
        l_Result = _DataERP.Fill_Liste_Mode_Reglement(ds)
      Case eSchemaTable.crmp_echeance
        l_Result = _DataERP.Fill_Liste_Echeance(ds)
      Case eSchemaTable.crmp_validite
        l_Result = _DataERP.Fill_Liste_Validite(ds)

      Case Else
        MsgBox("Internal error : ERP Parameter " & CStr(p_id_Table) & " unknown")
        l_Result = False
    End Select

    ' An unknown table id also arrives here, so ErrorMsg then carries the data layer's last
    ' message.
    If l_Result = False Then
      _ErrorMsg = _DataERP.ErrorMsg
      Return (False)
    End If

    ' Trailing blanks are removed ("ABC   " becomes "ABC"), and AcceptChanges then stops the
    ' trimmed rows from showing as modified.
    For Each l_row In ds.param_erp
      l_row.cod_param_erp = l_row.cod_param_erp.TrimEnd()
      l_row.lib_param_erp = l_row.lib_param_erp.TrimEnd()
    Next
    ds.AcceptChanges()

    Return (True)

  End Function

End Class
