' Wraps one ERP data layer to feed cube synchronization: version checks, company identity, block
' and table extraction, and registry-based cube configuration. The constructor picks the layer for
' "prileza", "prosper" or "passerelle"; for any other value _DataERP stays Nothing, and every
' method that uses it then throws. Most methods clear the caller's dataset and delegate, turning a
' failed call into a sentinel such as Date.MinValue, Date.MaxValue or 0. Registry keys are
' prefixed "env_<Id_env>_". Init_Version_ERP must run for a cube type before
' ControleVersionBaseERP on that type, because the latter reads _Version_ERP by key.
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports System.Data
Imports System.Data.SqlClient
Imports VSDocHelp = VSDoc7.VSDocHelp

Public Class claAppERPMaj

  Private _DataERP As claDataERPAbstract
  Private _Id_env As Integer
  Private _Cod_ERP_Env As String = ""
  Private _BaseInfo As claDataBaseInfo
  Private _ErrorMsg As String = ""

  Public ReadOnly Property BaseInfo() As claDataBaseInfo
    Get
      Return _BaseInfo
    End Get
  End Property

  Private _ParametreActif As Boolean = False
  Public ReadOnly Property ParametreActif() As Boolean
    Get
      Return _ParametreActif
    End Get
  End Property
  Private _ParametreLibelle As String = ""
  Public ReadOnly Property ParametreLibelle() As String
    Get
      Return _ParametreLibelle
    End Get
  End Property
  ''' <summary>
  ''' Keyed by cube type; entries in _Version_ERP and _Version_Minimale_ERP are written by
  ''' Init_Version_ERP.
  ''' </summary>
  Private _Version_ERP As New Generic.Dictionary(Of eTypeCube, String)
  Private _Version_Minimale_ERP As New Generic.Dictionary(Of eTypeCube, String)
  Private _Version_Maximale_ERP As New Generic.Dictionary(Of eTypeCube, String)
  Public ReadOnly Property Version_ERP() As Generic.Dictionary(Of eTypeCube, String)
    Get
      Return _Version_ERP
    End Get
  End Property
  Public ReadOnly Property Version_Minimale_ERP() As Generic.Dictionary(Of eTypeCube, String)
    Get
      Return _Version_Minimale_ERP
    End Get
  End Property
  Public ReadOnly Property Version_Maximale_ERP() As Generic.Dictionary(Of eTypeCube, String)
    Get
      Return _Version_Maximale_ERP
    End Get
  End Property

  Private _client_ERP As String = ""
  Public ReadOnly Property Cod_ERP_Env() As String
    Get
      Return (_Cod_ERP_Env)
    End Get
  End Property
  Private _Raison_Sociale_ERP As String = ""
  Public ReadOnly Property Raison_Sociale_ERP() As String
    Get
      Return (_Raison_Sociale_ERP)
    End Get
  End Property
  Private _Version_Base_Cube_Passerelle As String = ""
  Public ReadOnly Property Version_Base_Cube_Passerelle() As String
    Get
      Return (_Version_Base_Cube_Passerelle)
    End Get
  End Property
  Private _ERP_Passerelle As String = ""
  Public ReadOnly Property ERP_Passerelle() As String
    Get
      Return (_ERP_Passerelle)
    End Get
  End Property
  Private _Date_Config_Cube_Passerelle As Date = Date.MinValue
  Public ReadOnly Property Date_Config_Cube_Passerelle() As Date
    Get
      Return (_Date_Config_Cube_Passerelle)
    End Get
  End Property
  ''' <summary>
  ''' Returns the data layer's Result_Request, or "" when no layer was created.
  ''' </summary>
  Public ReadOnly Property LastRequest() As String
    Get
      If Not _DataERP Is Nothing Then
        Return (_DataERP.Result_Request)
      Else
        Return ("")
      End If
    End Get
  End Property
  Public ReadOnly Property ErrorMsg() As String
    Get
      Return _ErrorMsg
    End Get
  End Property

  Private _Config_Cube_Synchroniser As Boolean = False
  Public ReadOnly Property Config_Cube_Synchroniser() As Boolean
    Get
      Return _Config_Cube_Synchroniser
    End Get
  End Property
  Private _Config_Cube_AnneeMini As Integer = 0
  Public ReadOnly Property Config_Cube_AnneeMini() As Integer
    Get
      Return _Config_Cube_AnneeMini
    End Get
  End Property
  Private _Config_Cube_ComplementSelect As String = ""
  Public ReadOnly Property Config_Cube_ComplementSelect() As String
    Get
      Return _Config_Cube_ComplementSelect
    End Get
  End Property
  Private _Config_Cube_RestrictionCodes As String = ""
  Public ReadOnly Property Config_Cube_RestrictionCodes() As String
    Get
      Return _Config_Cube_RestrictionCodes
    End Get
  End Property
  Private _Config_Cube_CacherColonnesNonRenseignees As Boolean = False
  Public ReadOnly Property Config_Cube_CacherColonnesNonRenseignees() As Boolean
    Get
      Return _Config_Cube_CacherColonnesNonRenseignees
    End Get
  End Property

  ''' <summary>
  ''' Unlike claAppERP, there is no reflection fallback here: only the three exact, case-sensitive
  ''' codes produce a layer.
  ''' </summary>
  Public Sub New(ByVal p_Id_env As Integer, ByVal p_Cod_ERP_Env As String, ByVal p_client_erp As String)
    _Id_env = p_Id_env
    _Cod_ERP_Env = p_Cod_ERP_Env
    _ErrorMsg = ""
    _client_ERP = p_client_erp

    Select Case p_client_erp
      Case "prileza"
        _DataERP = New claDataERPPrileza(_Id_env, _Cod_ERP_Env)

      Case "prosper"
        _DataERP = New claDataERPProsper(_Id_env, _Cod_ERP_Env)

      Case "passerelle"
        _DataERP = New claDataERPPasserelle(_Id_env, _Cod_ERP_Env)

      Case Else
        _DataERP = Nothing

    End Select

  End Sub

  ''' <summary>
  ''' BaseInfo is stored before delegating, so it reflects the last attempt even when initialization
  ''' fails.
  ''' </summary>
  Public Function Initialize_Cube(ByVal p_BaseInfo As claDataBaseInfo) As Boolean
    _BaseInfo = p_BaseInfo
    Return _DataERP.Initialize_Cube(p_BaseInfo)
  End Function

  Public Function Init_Version_ERP(ByVal p_TypeCube As eTypeCube) As Boolean

    ' The minimum is recorded first and the current version is blanked, so a failed init leaves ""
    ' rather than a stale version for that cube type.
    _Version_Minimale_ERP(p_TypeCube) = _DataERP.Version_Minimale_ERP(p_TypeCube)

    _Version_ERP(p_TypeCube) = ""
    If Not _DataERP.Init_Version_ERP(p_TypeCube) Then Return (False)

    _Version_ERP(p_TypeCube) = _DataERP.Version_ERP(p_TypeCube)

    Return (True)

  End Function

  ''' <summary>
  ''' Reads _Version_ERP(p_TypeCube), which throws KeyNotFoundException if Init_Version_ERP never
  ''' ran for that type. The passerelle fields are blanked so they do not carry over from an earlier
  ''' passerelle check.
  ''' </summary>
  Public Function ControleVersionBaseERP(ByVal p_TypeCube As eTypeCube) As Integer

    _Version_Base_Cube_Passerelle = ""
    _ERP_Passerelle = ""

    Return ( _
    _DataERP.ControleVersionBaseERP(_Version_ERP(p_TypeCube), _
    _DataERP.Version_Minimale_ERP(p_TypeCube), _
    _DataERP.Version_Maximale_ERP(p_TypeCube)))
  End Function

  Public Function ControleVersionBasePasserelle(ByVal p_Version_Base_Cube As String) As Integer

    ' With Id_env 3, the keys become "env_3_ERP" and "env_3_DateConfigCube".
    Dim l_Key_Prefixe As String = "env_" & _Id_env & "_"

    _Version_Base_Cube_Passerelle = _DataERP.ReadRegistry("version_base_cube", "-1")
    _ERP_Passerelle = _DataERP.ReadRegistry(l_Key_Prefixe & "ERP", "standard")
    ' A missing key yields Date.MinValue plus one day in ISO text, which CDate parses back; stored
    ' text that is not a date makes CDate throw.
    _Date_Config_Cube_Passerelle = CDate(_DataERP.ReadRegistry(l_Key_Prefixe & "DateConfigCube", DateTimeTools.DateTimeToISO(Date.MinValue.AddDays(1))))

    ' Checks the given version against no minimum, with the registry's cube version as the
    ' maximum.
    Return ( _
    _DataERP.ControleVersionBaseERP(p_Version_Base_Cube, _
    "", _
    _Version_Base_Cube_Passerelle))
  End Function

  Public Function Init_Societe_ERP() As Boolean

    ' On success the ERP code is replaced by the data layer's value; on failure only the company
    ' name is cleared, and the code keeps its previous value.
    If _DataERP.Init_Societe_ERP() Then
      _Cod_ERP_Env = _DataERP.Cod_ERP_Env
      _Raison_Sociale_ERP = _DataERP.Raison_Sociale_ERP
      Return (True)
    Else
      _Raison_Sociale_ERP = ""
      Return (False)
    End If

  End Function

  Public Function Fill_ListeBloc(ByVal ds As DataSet, _
                                ByVal p_NomTableCube As String, _
                                ByVal p_complement_select As String, _
                                ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean
    ' ErrorMsg is copied whatever the result, so it is overwritten on success too; the other Fill
    ' methods leave it untouched.
    ds.Clear()
    Dim l_Certification As Boolean
    l_Certification = _DataERP.Fill_Liste_Bloc(ds, p_NomTableCube, p_complement_select, p_Demande_Requete)
    _ErrorMsg = _DataERP.ErrorMsg
    Return (l_Certification)
  End Function

  Public Function Fill_Bloc(ByVal ds As DataSet, _
                            ByVal p_CubeInfo As dsCubeSchema.dtCubeInfoRow, _
                            ByVal p_num_bloc As String, _
                            ByVal p_complement_select As String, _
                            ByVal p_ListeColonnesSelect As String, _
                            ByVal p_TableJumelleAGerer As Boolean) As Boolean

    ds.Clear()
    Return _DataERP.Fill_Bloc(ds, p_CubeInfo, p_num_bloc, p_complement_select, p_ListeColonnesSelect, p_TableJumelleAGerer)

  End Function

  Public Function Fill_Bloc_Date(ByVal ds As DataSet, _
                                  ByVal p_CubeInfo As dsCubeSchema.dtCubeInfoRow, _
                                  ByVal p_num_bloc As String, _
                                  ByVal p_MinDate As Date, _
                                  ByVal p_complement_select As String, _
                                  ByVal p_ListeColonnesSelect As String, _
                                  ByVal p_TableJumelleAGerer As Boolean) As Boolean
    ds.Clear()
    Return _DataERP.Fill_Bloc_Date(ds, p_CubeInfo, p_num_bloc, p_MinDate, p_complement_select, p_ListeColonnesSelect, p_TableJumelleAGerer)
  End Function

  Public Function Fill_Table(ByVal ds As DataSet, ByVal p_NomTable As String) As Boolean
    ds.Clear()
    Return _DataERP.Fill_Table(ds, p_NomTable)
  End Function

  Public Function Fill_Table_Date(ByVal ds As DataSet, _
                                  ByVal p_NomTable As String, _
                                  ByVal p_MinDate As Date) As Boolean
    ds.Clear()
    Return _DataERP.Fill_Table_Date(ds, p_NomTable, p_MinDate)
  End Function

  ''' <summary>
  ''' Date.MinValue stands for a failed lookup, and Min_Date_Table uses Date.MaxValue the same way.
  ''' </summary>
  Public Function Max_Date_Table(ByVal p_NomTable As String) As Date
    If Not _DataERP.Max_Date_Table(p_NomTable) Then
      Return (Date.MinValue)
    Else
      Return (_DataERP.MaxDate)
    End If
  End Function

  Public Function Min_Date_Table(ByVal p_NomTable As String) As Date
    If Not _DataERP.Min_Date_Table(p_NomTable) Then
      Return (Date.MaxValue)
    Else
      Return (_DataERP.MinDate)
    End If
  End Function

  ''' <summary>
  ''' A failed count returns 0, the same as an empty table.
  ''' </summary>
  Public Function Count_NbEnr_Table(ByVal p_NomTable As String, _
                                    ByVal p_ComplementSelect As String) As Integer
    If Not _DataERP.Count_NbEnr_Table(p_NomTable, p_ComplementSelect) Then
      Return (0)
    Else
      Return (_DataERP.NbEnrResult)
    End If
  End Function

  ''' <summary>
  ''' On failure both cached values are reset. An inactive parameter with no label gets the
  ''' localized "not configured" text, while an inactive one with a label keeps it.
  ''' </summary>
  Public Function Get_Libelle_Parametre(ByVal p_ParametreERP As eParametreERP) As Boolean

    If Not _DataERP.Get_Libelle_Parametre(p_ParametreERP) Then
      _ParametreActif = False
      _ParametreLibelle = ""
      Return (False)
    End If

    _ParametreActif = _DataERP.ParametreActif

    If Not _ParametreActif _
    AndAlso _DataERP.ParametreLibelle.Length = 0 Then
      _ParametreLibelle = g_Local.GetText("_#0398", "Non paramétré")
    Else
      _ParametreLibelle = _DataERP.ParametreLibelle
    End If

    Return (True)
  End Function

  Public Function Fill_Liste_Mesures_ERP(ByVal dt As dsMesureConfig.dtMesureDataTable, _
                                          ByVal p_AbreviationTableCube As String, _
                                          ByVal p_AbreviationCube As String) As Boolean
    dt.Clear()
    Return _DataERP.Fill_Liste_Mesures_ERP(dt, p_AbreviationTableCube, p_AbreviationCube)
  End Function

  ''' <summary>
  ''' With Id_env 3 and prefix "Cube", the layer receives "env_3_Cube".
  ''' </summary>
  Public Function Fill_Table_Registre(ByVal p_KeyPrefix As String) As DataSet
    Dim l_KeyPrefix As String = "env_" & _Id_env & "_" & p_KeyPrefix
    Return _DataERP.FillDatasetRegistry(l_KeyPrefix)
  End Function

  Public Function Fill_Table_Registre_Text(ByVal p_KeyPrefix As String) As DataSet
    Dim l_KeyPrefix As String = "env_" & _Id_env & "_" & p_KeyPrefix
    Return _DataERP.FillDatasetRegistryText(l_KeyPrefix)
  End Function

  ''' <summary>
  ''' With Id_env 3 and cube code "VTE", the keys read are "env_3_VTESynchroniser",
  ''' "env_3_VTEAnneeMini", "env_3_VTEComplementSelect" and "env_3_CacherCol_NonRenseignees_VTE".
  ''' The restriction key uses the caller-supplied name instead of the cube code.
  ''' </summary>
  Public Sub Charger_Configuration_Cube_Registre(ByVal p_CodeCube As String, _
                                                  ByVal p_CleReg_RestrictionCodesERP As String)

    Dim l_Key_Prefixe As String
    Dim l_Key As String

    l_Key_Prefixe = "env_" & _Id_env & "_"

    'Tables ERP

    l_Key = l_Key_Prefixe & p_CodeCube

    ' CBool throws on text that is not a boolean, whereas Val in the next line reads a leading
    ' number, so "2015x" gives 2015 and "abc" gives 0.
    _Config_Cube_Synchroniser = CBool(_DataERP.ReadRegistry(l_Key & "Synchroniser", "False"))
    _Config_Cube_AnneeMini = CInt(Val(_DataERP.ReadRegistry(l_Key & "AnneeMini", "0")))
    _Config_Cube_ComplementSelect = _DataERP.ReadRegistry(l_Key & "ComplementSelect", "")

    _Config_Cube_RestrictionCodes = _DataERP.ReadRegistry(l_Key_Prefixe & p_CleReg_RestrictionCodesERP, "")
    ' Defaults to True, so columns without data are hidden unless the registry says otherwise.
    _Config_Cube_CacherColonnesNonRenseignees = CBool(_DataERP.ReadRegistry(l_Key_Prefixe & "CacherCol_NonRenseignees_" & p_CodeCube, "True"))

  End Sub

End Class
