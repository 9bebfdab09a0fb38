' Looks up French geographic reference data: the department and region that cover a postal code,
' the departments bordering that department, commune lists searched by postal code and/or city,
' code-and-label lists of departments, regions and countries, and whether a country code is
' active. The constructor prepares the reusable readers and adapters once on the first connection,
' and each public method binds its parameters and runs them. Get_DepartementRegion stores its
' result in fields that Get_DepartementsVoisins then reads, so it must be called first. On a
' database failure f_Catch_Error records a message in ErrorMsg and raises an error.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Imports System.Data
Imports Calrevo.Data
Imports ReflexClient.StorageArea

Public Class claDataGeo
	
	Private _DataObjectProvider As claDataObjectProvider
	Private _DataReader_Departement As claDataReader
	Private _DataReader_Dep_Voisins As claDataReader
	Private _DataAdapter_Communes_Code_postal As claDataAdapter
	Private _DataAdapter_Communes_Ville As claDataAdapter
	Private _DataAdapter_Communes_Code_postal_Ville As claDataAdapter
	
	''' <summary>
	''' These fields hold the last Get_DepartementRegion result. Each call resets the codes to "0"
	''' and the labels to an empty string, so "0" means no department was found.
	''' </summary>
	Private _cod_departem_fr As String = ""						' Resultats de la recherche du département
	Private _lib_departem_fr As String = ""
	Private _cod_region_fr As String = ""
	Private _lib_region_fr As String = ""
	''' <summary>
	''' Get_DepartementsVoisins fills this list. The property hands out this same list, so the next
	''' call clears what a caller still holds.
	''' </summary>
	Private _Cod_departem_voisins As New ArrayList()			' Resultats de la recherche des départements voisins
	
	Private _Id_env As Int32	'Id de l'environnement
	
	Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Int32)

        _Id_env = p_Id_env

        _DataObjectProvider = New claDataObjectProvider(g_Cnx1)

        ' Each prepared statement is built once here and reused by later calls with fresh
        ' parameter values.
        f_Initialiser_Reader_Departement()
        f_Initialiser_Reader_Dep_Voisins()
        f_Initialiser_Adapter_Communes()
    End Sub

	Public ReadOnly Property Cod_departement_fr() As String
		Get
			Return _cod_departem_fr
		End Get
	End Property
	Public ReadOnly Property Lib_departement_fr() As String
		Get
			Return _lib_departem_fr
		End Get
	End Property
	Public ReadOnly Property Cod_region_fr() As String
		Get
			Return _cod_region_fr
		End Get
	End Property
	Public ReadOnly Property Lib_region_fr() As String
		Get
			Return _lib_region_fr
		End Get
	End Property
	Public ReadOnly Property Cod_departement_voisins() As ArrayList
		Get
			Return _Cod_departem_voisins
		End Get
	End Property
	Public ReadOnly Property ErrorMsg() As String
		Get
			Return _ErrorMsg
		End Get
	End Property
	
	''' <summary>
	''' Stores the message with the phase appended in ErrorMsg, then raises error vbObjectError +
	''' 513, so the caller receives an exception carrying the same text.
	''' </summary>
	Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
		
		_ErrorMsg = p_ErrorMsg & vbCrLf & _
				"Phase   : ClaDataGeo / " & p_ErrorPhase
		Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg, Nothing, Nothing)
		
	End Sub
	Private Sub f_Raz_Result()
		' ----------------------------------------------------
		' Initialisation des resultats de la derniere requete
		' ----------------------------------------------------
		
		_ErrorMsg = ""
		
	End Sub

	Private Sub f_Initialiser_Reader_Departement()

		_DataReader_Departement = _DataObjectProvider.NewDataReader()
		With _DataReader_Departement
			.CommandText = "SELECT dep.code_departement, dep.lib_departement, dep.code_region, reg.lib_region "

			.CommandText &= " FROM crmp_departem_fr dep, crmp_region_fr reg "

			.CommandText &= " WHERE reg.code_region = dep.code_region "
			' A postal code belongs to a department when debut <= code <= fin. The value is bound
			' twice under two names because each placeholder needs its own parameter.
			.CommandText &= "   AND dep.code_postal_debut <= @code_postal "
			.CommandText &= "   AND dep.code_postal_fin >= @code_postal_bis "
			.AddParameter("@code_postal", "code_postal", eDataType.String, False)
			.AddParameter("@code_postal_bis", "code_postal_bis", eDataType.String, False)

		End With

	End Sub

	Private Sub f_Initialiser_Reader_Dep_Voisins()

		_DataReader_Dep_Voisins = _DataObjectProvider.NewDataReader()
		With _DataReader_Dep_Voisins
			.CommandText = "SELECT code_departement_b "

			.CommandText &= " FROM crmp_lnk_depart_fr "

			' A link may name the department in either column, so the UNION collects the other
			' side from both directions. UNION also removes duplicate codes.
			.CommandText &= " WHERE code_departement_a = @code_departement "

			.CommandText &= " UNION SELECT code_departement_a "

			.CommandText &= " FROM crmp_lnk_depart_fr "

			.CommandText &= " WHERE code_departement_b = @code_departement_bis "
			.AddParameter("@code_departement", "", eDataType.String, False)
			.AddParameter("@code_departement_bis", "", eDataType.String, False)

		End With

	End Sub

	Private Sub f_Initialiser_Adapter_Communes()
		' ------------------------------------------------------------
		' Init liste des communes
		' ------------------------------------------------------------
		'CODE POSTAL

		Dim _Select As String
		_Select = "SELECT co.code_postal, co.ville, co.soundex_ville,"
		' ligne is a display line: postal code, tab, city, five spaces, tab, then the department
		' label between brackets.
		_Select &= " co.code_postal + CHAR(9) + co.ville + '     ' + CHAR(9) + '[ ' + dep.lib_departement + ' ]' as ligne"
		_Select &= " FROM crmp_commune_fr co"
		' Each commune is joined to the department whose postal range contains its code. This
		' shared select fixes the columns for all three adapters, and only their WHERE clauses
		' differ.
		_Select &= " JOIN crmp_departem_fr dep ON dep.code_postal_debut <= co.code_postal "
		_Select &= "  AND dep.code_postal_fin >= co.code_postal "

		_DataAdapter_Communes_Code_postal = _DataObjectProvider.NewDataAdapter()
		With _DataAdapter_Communes_Code_postal

			.SelectText = _Select & " WHERE code_postal LIKE @code_postal + '%'"
			.AddTableMappings("crmp_commune_fr")
			.AddSelectParameter("@code_postal", "code_postal", eDataType.String, False)
		End With

		'VILLE

		_DataAdapter_Communes_Ville = _DataObjectProvider.NewDataAdapter()
		With _DataAdapter_Communes_Ville

			' The city matches when it starts with the text or when any word after a space does.
			' For "ROCHE", both "ROCHEFORT" and "LA ROCHE SUR YON" match, while a word after a
			' hyphen does not.
			.SelectText = _Select & " WHERE ( ville LIKE @ville + '%' OR ville LIKE '% ' + @ville_bis + '%' ) "
			.AddTableMappings("crmp_commune_fr")
			.AddSelectParameter("@ville", "ville", eDataType.String, False)
			.AddSelectParameter("@ville_bis", "ville", eDataType.String, False)
		End With

		'CODE POSTAL VILLE

		_DataAdapter_Communes_Code_postal_Ville = _DataObjectProvider.NewDataAdapter()
		With _DataAdapter_Communes_Code_postal_Ville

			.SelectText = _Select & " WHERE code_postal LIKE @code_postal + '%' " & _
				" AND ( ville LIKE @ville + '%' OR ville LIKE '% ' + @ville_bis + '%' ) "
			.AddTableMappings("crmp_commune_fr")
			.AddSelectParameter("@code_postal", "code_postal", eDataType.String, False)
			.AddSelectParameter("@ville", "ville", eDataType.String, False)
			.AddSelectParameter("@ville_bis", "ville", eDataType.String, False)

		End With

	End Sub
	''' <summary>
	''' Returns True when no department matches as well as when one does, so callers must test
	''' Cod_departement_fr against "0" to know whether a department was found.
	''' </summary>
	Public Function Get_DepartementRegion(ByVal p_Code_Postal As String) As Boolean
		
		Const _PhaseError As String = "Get_DepartementRegion_1"
		
		'init
		
		_cod_departem_fr = "0"
		_lib_departem_fr = ""
		_cod_region_fr = "0"
		_lib_region_fr = ""
		'test
		
		If p_Code_Postal Is Nothing Then Return True
		' A length other than 2 or 5 leaves the reset values in place and skips the query.
		If p_Code_Postal.Length <> 2 And p_Code_Postal.Length <> 5 Then Return True
		
		With _DataReader_Departement
			' A 2-character department prefix is padded with zeros, so "75" becomes "75000", the
			' lowest code it could start. A 5-character code is unchanged.
			.Parameters("@code_postal") = p_Code_Postal.PadRight(5,"0")
			.Parameters("@code_postal_bis") = p_Code_Postal.PadRight(5,"0")
			
			If Not .ExecuteReader Then
				f_Catch_Error(.ErrorMsg, _PhaseError)
				.Close()
                Return False
			End If
			
			' Only the first row is read. If department ranges overlapped, the winner would depend
			' on the row order the database returns.
			If .HasRows Then
				.Read()
				_cod_departem_fr = .GetString(0)
				_lib_departem_fr = .GetString(1)
				_cod_region_fr = .GetString(2)
				_lib_region_fr = .GetString(3)
			End If
			.Close()
			
		End With
        Return True
	End Function
	''' <summary>
	''' Uses the department code left by the previous Get_DepartementRegion call. p_Code_Postal is
	''' only tested for Nothing, and when no department was found the query runs with code "0".
	''' </summary>
	Public Function Get_DepartementsVoisins(ByVal p_Code_Postal As String) As Boolean
		
		Const _PhaseError As String = "Get_DepartementVoisins"
		
		'init
        _Cod_departem_voisins.Clear()
		
		If p_Code_Postal Is Nothing Then Return True
		
		With _DataReader_Dep_Voisins
			.Parameters("@code_departement") = _cod_departem_fr
			.Parameters("@code_departement_bis") = _cod_departem_fr
			
			If Not .ExecuteReader Then
				f_Catch_Error(.ErrorMsg, _PhaseError)
				.Close()
                Return False
			End If
			
			If .HasRows Then
				Do While (.Read())
                    Me._Cod_departem_voisins.Add(.GetString(0))
				Loop
			End If
			.Close()
			
		End With
        Return True
	End Function

	''' <summary>
	''' Rows are added to ds under table crmp_commune_fr. The postal code is a prefix match, so "13"
	''' returns every commune whose code starts with 13.
	''' </summary>
	Public Function Fill_Liste_Communes_ByCodePostal(ByVal ds As dsCommuneFr1, _
					ByVal p_Code_Postal As String) As Boolean
		
		Const _PhaseError As String = "Fill_Liste_Communes_ByDepartement"
		
		With _DataAdapter_Communes_Code_postal
			.SelectParameters("@code_postal") = p_Code_Postal
			
			If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
				Return False
			End If
		End With
		
        Return True
	End Function	
	Public Function Fill_Liste_Communes_ByVille(ByVal ds As dsCommuneFr1, _
					ByVal p_Ville As String) As Boolean
		
		Const _PhaseError As String = "Fill_Liste_Communes_ByVille"
		
		With _DataAdapter_Communes_Ville
			.SelectParameters("@ville") = p_Ville
			.SelectParameters("@ville_bis") = p_Ville
			
			If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If
		End With

		Return True
	End Function	
	''' <summary>
	''' Both filters must hold: the postal code prefix and the city-word match used by the city
	''' adapter.
	''' </summary>
	Public Function Fill_Liste_Communes_ByCode_Postal_Ville(ByVal ds As dsCommuneFr1, _
					ByVal p_Code_Postal As String, _
					ByVal p_Ville As String) As Boolean
		
		Const _PhaseError As String = "Fill_Liste_Communes_ByDepartement_Ville"
		
		With _DataAdapter_Communes_Code_postal_Ville
			.SelectParameters("@code_postal") = p_Code_Postal
			.SelectParameters("@ville") = p_Ville
			.SelectParameters("@ville_bis") = p_Ville
			
			If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If
		End With

		Return True
	End Function
	
	''' <summary>
	''' Any row coded '0' is left out, which matches the "0" that Get_DepartementRegion uses for no
	''' department. Rows come back sorted by code, in columns code and libelle.
	''' </summary>
	Public Function Fill_Liste_CodeLibelle_Departements(ByVal ds As System.Data.DataSet) As Boolean

		Dim adtDepartements As claDataAdapter
		Const _PhaseError As String = "Fill_Liste_CodeLibelle_Departements"

		'departement

		adtDepartements = _DataObjectProvider.NewDataAdapter
		With adtDepartements

			.SelectText = "SELECT code_departement AS code, lib_departement AS libelle"
			.SelectText &= " FROM crmp_departem_fr WHERE code_departement <> '0' ORDER BY code_departement"
			.AddTableMappings("crmp_departem_fr")

			If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
				Return False
			End If
		End With
		Return True

	End Function
	''' <summary>
	''' Same shape as the department list: columns code and libelle, code '0' left out, sorted by
	''' code.
	''' </summary>
	Public Function Fill_Liste_CodeLibelle_Regions(ByVal ds As System.Data.DataSet) As Boolean

		Dim adtRegions As claDataAdapter
		Const _PhaseError As String = "Fill_Liste_CodeLibelle_Regions"

		'Région

		adtRegions = _DataObjectProvider.NewDataAdapter
		With adtRegions

			.SelectText = "SELECT code_region AS code, lib_region AS libelle"
			.SelectText &= " FROM crmp_region_fr WHERE code_region <> '0' ORDER BY code_region"
			.AddTableMappings("crmp_region_fr")

			If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If
		End With
		Return True

	End Function

	Public Function Fill_Liste_CodeLibelle_Pays(ByVal ds As System.Data.DataSet) As Boolean

		Dim adtPays As claDataAdapter
		Const _PhaseError As String = "Fill_Liste_CodeLibelle_Pays"

		adtPays = _DataObjectProvider.NewDataAdapter
		With adtPays

			.SelectText = "SELECT cod_pays AS code, lib_pays AS libelle"
			.SelectText &= " FROM crmp_pays WHERE cod_pays <> '0' ORDER BY cod_pays"
			.AddTableMappings("crmp_pays")

			If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If
		End With
		Return True

	End Function

	''' <summary>
	''' Returns True only when the code exists with annule = 0. An unknown or cancelled country
	''' gives False.
	''' </summary>
	Public Function Existe_Pays(ByVal code_pays As String) As Boolean

		Const _PhaseError As String = "Existe_Pays"

		' Clears any ErrorMsg left from an earlier failed call.
		f_Raz_Result()

		With _DataObjectProvider.NewDataCommand
			.CommandText = "SELECT lib_pays FROM crmp_pays WHERE cod_pays = @code_pays "
            .CommandText &= " AND annule = 0"
			.AddParameter("@code_pays", "", eDataType.String)
			.Parameters("@code_pays") = code_pays

			If Not .ExecuteScalar Then
				f_Catch_Error(.ErrorMsg, _PhaseError)
				Return False
			Else
				If .NotFound Then
					Return False
				Else
					Return True
				End If

			End If
		End With
	End Function

End Class
