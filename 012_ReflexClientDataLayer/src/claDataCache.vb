' Loads reference lists into datasets supplied by the caller: NAF divisions and codes, action
' types by family, legal forms and sales scenarios. Each method gets a new adapter from the
' provider, builds its SQL SELECT text, maps a table name and calls Fill. The environment id given
' to the constructor and the VoirAnnules flag only shape the action-type query. When a Fill fails,
' f_Catch_Error records a message naming the method and raises an error.
Imports Calrevo.Data
Imports ReflexClient.StorageArea

Public Class claDataCache
	''' <summary>
	''' Created once per instance on g_Cnx1, and every Fill method asks it for a new adapter.
	''' </summary>
	Private _DataObjectProvider As claDataObjectProvider
	''' <summary>
	''' Each of the first three Fill methods overwrites this field, so it holds only the adapter
	''' from the latest of those calls.
	''' </summary>
	Private _DataAdapter As claDataAdapter
	''' <summary>
	''' Fixed at construction, and only Fill_Liste_TypeAction_ByFamille filters on it.
	''' </summary>
	Private _Id_Env As Integer
	Private _VoirAnnules As Boolean = False
	''' <summary>
	''' Holds the last failure text. f_Catch_Error sets it and f_Raz_Result clears it.
	''' </summary>
	Private _ErrorMsg As String = ""
	Public Sub New(ByVal p_Id_env As Integer)
		MyBase.New()
		_DataObjectProvider = New claDataObjectProvider(g_Cnx1)
		_Id_Env = p_Id_env
	End Sub
	Public ReadOnly Property ErrorMsg() As String
		Get
			Return Me._ErrorMsg
		End Get
	End Property
	''' <summary>
	''' When False, which is the default, Fill_Liste_TypeAction_ByFamille adds "annule = 0" so
	''' cancelled rows are left out. No other query reads this flag.
	''' </summary>
	Public Property VoirAnnules() As Boolean
		Get
			Return Me._VoirAnnules
		End Get
		Set(ByVal Value As Boolean)
			Me._VoirAnnules = Value
		End Set
	End Property
	''' <summary>
	''' Appends a "Phase : ClaDataCache / &lt;method&gt;" line to the message, stores it, then
	''' raises it with the method name as Source. A failed Fill therefore reaches the caller as an
	''' error, and ErrorMsg still holds the text.
	''' </summary>
	Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
		_ErrorMsg = p_ErrorMsg & _
		  vbCrLf & _
		  "Phase   : " & "ClaDataCache" & " / " & p_ErrorPhase
		Err.Raise(-2147220991, p_ErrorPhase, _ErrorMsg)
	End Sub
	Private Sub f_Raz_Result()
		_ErrorMsg = ""
	End Sub
	Public Function Fill_Liste_NafDivision(ByVal ds As dsNafDivision0) As Boolean
		_DataAdapter = _DataObjectProvider.NewDataAdapter
		With _DataAdapter
			'1) Construction de la requête
			.SelectText = "select cod_naf_division"
			' The label is built in SQL as code, dash, label. For example, code "01" with label
			' "Culture" gives "01 - Culture".
			.SelectText &= ", cod_naf_division + ' - ' + lib_naf_division AS lib_naf_division, revision"
			.SelectText &= " from crmp_naf_division"
			'2) Exécution du Select
			.AddTableMappings("crmp_naf_division")
			If .Fill(ds) = False Then
				'$ Handle Error !
				f_Catch_Error(.ErrorMsg, "Fill_Liste_NafDivision")
				Fill_Liste_NafDivision = False
				Exit Function
			End If
		End With
		Fill_Liste_NafDivision = True
	End Function
	Public Function Fill_Liste_Naf_ByDivision(ByVal ds As dsNaf0, ByVal p_cod_naf_division As String) As Boolean
		_DataAdapter = _DataObjectProvider.NewDataAdapter
		With _DataAdapter
			'1) Construction de la requête
			.SelectText = "select * from crmp_naf" _
			 & " where cod_naf_division = " & _DataObjectProvider.SQLvalue_String(p_cod_naf_division)
			'2) Exécution du Select
			.AddTableMappings("crmp_naf")
			If .Fill(ds) = False Then
				'$ Handle Error !
				f_Catch_Error(.ErrorMsg, "Fill_Liste_Naf_ByDivision")
				Fill_Liste_Naf_ByDivision = False
				Exit Function
			End If
		End With
		Fill_Liste_Naf_ByDivision = True
	End Function
	Public Function Fill_Liste_TypeAction_ByFamille(ByVal ds As dsTypeAction0, ByVal p_id_Famille_action As Integer _
	 , ByVal p_sort_libelle As Boolean) As Boolean
		_DataAdapter = _DataObjectProvider.NewDataAdapter
		With _DataAdapter
			.SelectText = "SELECT * FROM crmp_type_action WHERE id_env = " & _Id_Env.ToString
			.SelectText &= " AND id_famille_action = " & p_id_Famille_action.ToString
			If _VoirAnnules = False Then
				.SelectText &= " AND annule = 0"
			End If
			' With env 5, family 3, VoirAnnules False and p_sort_libelle True, the text becomes
			' "SELECT * FROM crmp_type_action WHERE id_env = 5 AND id_famille_action = 3 AND
			' annule = 0 ORDER BY lib_type_action". With False it orders by num_ordre.
			.SelectText &= " ORDER BY " & IIf(p_sort_libelle, "lib_type_action", "num_ordre")
			.AddTableMappings("crmp_type_action")
			If .Fill(ds) = False Then
				'$ Handle Error !
				f_Catch_Error(.ErrorMsg, "Fill_Liste_TypeAction_ByFamille")
				Fill_Liste_TypeAction_ByFamille = False
				Exit Function
			End If
		End With
		Fill_Liste_TypeAction_ByFamille = True
	End Function
	Public Function Fill_Liste_CodeLibelle_Naf(ByVal ds As System.Data.DataSet) As Boolean
		' The CodeLibelle methods use a local adapter and alias their columns to code and libelle,
		' so every table they fill has those two columns.
		Dim l_dad As claDataAdapter = _DataObjectProvider.NewDataAdapter
		With l_dad
			.SelectText = "SELECT cod_naf AS code, lib_naf AS libelle, revision"
			' The id_naf > 0 test drops rows whose id is zero or negative. Legal forms and sales
			' scenarios apply the same test to their ids.
			.SelectText &= " FROM crmp_naf WHERE id_naf > 0 ORDER BY cod_naf"
			.AddTableMappings("crmp_naf")
			If .Fill(ds) = False Then
				f_Catch_Error(.ErrorMsg, "Fill_Liste_CodeLibelle_Naf")
				Return False
			End If
		End With
		Return True
	End Function
	Public Function Fill_Liste_CodeLibelle_NafDivision(ByVal ds As System.Data.DataSet) As Boolean
		Dim l_dad As claDataAdapter = _DataObjectProvider.NewDataAdapter
		With l_dad
			.SelectText = "SELECT cod_naf_division AS code, lib_naf_division AS libelle, revision"
			.SelectText &= " FROM crmp_naf_division ORDER BY cod_naf_division"
			.AddTableMappings("crmp_naf_division")
			If .Fill(ds) = False Then
				f_Catch_Error(.ErrorMsg, "Fill_Liste_CodeLibelle_NafDivision")
				Return False
			End If
		End With
		Return True
	End Function
	Public Function Fill_Liste_CodeLibelle_FormeJuridi(ByVal ds As System.Data.DataSet) As Boolean
		Dim l_dad As claDataAdapter = _DataObjectProvider.NewDataAdapter
		With l_dad
			.SelectText = "SELECT id_forme_juridique AS code, lib_forme_juridi AS libelle"
			.SelectText &= " FROM crmp_forme_juridi WHERE id_forme_juridique > 0 ORDER BY lib_forme_juridi"
			.AddTableMappings("crmp_forme_juridi")
			If .Fill(ds) = False Then
				f_Catch_Error(.ErrorMsg, "Fill_Liste_CodeLibelle_FormeJuridi")
				Return False
			End If
		End With
		Return True
	End Function
	Public Function Fill_Liste_CodeLibelle_ScenarioVent(ByVal ds As System.Data.DataSet) As Boolean
		Dim l_dad As claDataAdapter = _DataObjectProvider.NewDataAdapter
		With l_dad
			.SelectText = "SELECT id_scenario_vente AS code, lib_scenario_vente AS libelle"
			.SelectText &= " FROM crmp_scenario_vent WHERE id_scenario_vente > 0 ORDER BY lib_scenario_vente"
			.AddTableMappings("crmp_scenario_vent")
			If .Fill(ds) = False Then
				f_Catch_Error(.ErrorMsg, "Fill_Liste_CodeLibelle_ScenarioVent")
				Return False
			End If
		End With
		Return True
	End Function
End Class
