' Reads and writes groups in the crmd_groupe table for one environment. A detail adapter loads and
' saves a single group, list adapters load the environment's groups together with their companies,
' and direct commands flag a group cancelled or active and look up an id or a label. The
' constructor writes the environment id into the list SQL when it builds the adapters, so an
' instance serves only that environment. Lookup methods report through Result_Id and
' Result_Libelle, which are reset before each lookup, and on a database failure f_Catch_Error
' records ErrorMsg and raises an error.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data.SqlClient
Imports Calrevo.Data
Imports ReflexClient.StorageArea

Public Class claDataGroupe

	Private _DataObjectProvider As claDataObjectProvider
	Private _DataAdapter_Liste As claDataAdapter
	Private _DataAdapter_Societe As claDataAdapter
	Private _DataAdapter_Detail As claDataAdapter

	Private _Id_env As Int32	'Id de l'environnement

	Private _Result_Id As Int32
	Private _Result_Libelle As String
	Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Int32)

        Me.New(p_Id_env, CByte(1))

    End Sub
    ''' <summary>
    ''' p_num_connexion chooses between the two shared connections. Any other value raises an error
    ''' before any adapter is built.
    ''' </summary>
    Public Sub New(ByVal p_Id_env As Int32, ByVal p_num_connexion As Byte)

        Select Case p_num_connexion
            Case 1
                _DataObjectProvider = New claDataObjectProvider(g_Cnx1)
            Case 2
                _DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else
                f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        _Id_env = p_Id_env

        ' _Id_env must be assigned before this point because f_Initialiser_Adapter_Liste writes
        ' its value into the SQL text.
        f_Initialiser_Adapter_Detail()
        f_Initialiser_Adapter_Liste()

    End Sub
	Public ReadOnly Property Result_Id() As Int32
		Get
			Return _Result_Id
		End Get
	End Property
	Public ReadOnly Property Result_Libelle() As String
		Get
			Return _Result_Libelle
		End Get
	End Property
	Public ReadOnly Property ErrorMsg() As String
		Get
			Return _ErrorMsg
		End Get
	End Property

	''' <summary>
	''' Appends the phase to the message, stores the result in ErrorMsg and raises error
	''' vbObjectError + 513.
	''' </summary>
	Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)

		_ErrorMsg = p_ErrorMsg & vbCrLf & _
				"Phase   : ClaDataGroupe / " & p_ErrorPhase
		Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg, Nothing, Nothing)

	End Sub
	Private Sub f_Raz_Result()
		' ----------------------------------------------------
		' Initialisation des resultats de la derniere requete
		' ----------------------------------------------------

		_Result_Id = 0
		_Result_Libelle = ""
		_ErrorMsg = ""
	End Sub
	Private Sub f_Initialiser_Adapter_Detail()
		' ----------------------------------------
		' Init fiche détaillée
		' ----------------------------------------

		_DataAdapter_Detail = _DataObjectProvider.NewDataAdapter
		_DataAdapter_Detail.AddTableMappings("crmd_groupe")
		With _DataAdapter_Detail
			.SelectText = "SELECT * FROM crmd_groupe " & _
					"WHERE id_groupe = @id_groupe "
			.AddSelectParameter("@id_groupe", "id_groupe", eDataType.Integer, False)

			' Write parameters are the editable columns. id_env and id_groupe are declared only as
			' insert parameters, and @id_groupe is declared again as the where parameter.
			.AddWriteParameter("@annule", "annule", eDataType.Boolean, False)
			.AddWriteParameter("@lib_groupe", "lib_groupe", eDataType.String, False)
			.AddWriteParameter("@soundex", "soundex", eDataType.String, False)
			.AddWriteParameter("@site_web", "site_web", eDataType.String, False)
			.AddWriteParameter("@nb_sites", "nb_sites", eDataType.Integer, False)
			.AddWriteParameter("@nb_salaries", "nb_salaries", eDataType.Integer, False)
			.AddWriteParameter("@id_nationalite", "id_nationalite", eDataType.Smallint, False)

			.AddInsertParameter("@id_env", "id_env", eDataType.Tinyint, False)
			.AddInsertParameter("@id_groupe", "id_groupe", eDataType.Integer, False)

			.AddWhereParameter("@id_groupe", "id_groupe", eDataType.Integer, False)

			' Called last, once all parameters are declared.
			.BuildWriteCommands()

		End With

	End Sub
	Private Sub f_Initialiser_Adapter_Liste()
		' ----------------------------------------
		' Init tableau liste des groupes
		' ----------------------------------------

		_DataAdapter_Liste = _DataObjectProvider.NewFillAdapter
		With _DataAdapter_Liste

			.SelectText = "SELECT gr.id_groupe, gr.lib_groupe, gr.soundex, gr.id_nationalite"
			.SelectText &= ", na.lib_nationalite, gr.nb_sites, gr.nb_salaries, gr.annule "
			.SelectText &= " FROM crmd_groupe gr"
			.SelectText &= " LEFT OUTER JOIN crmp_nationalite na ON gr.id_nationalite = na.id_nationalite"
			' Group id 0 is returned whatever its environment, alongside every group of this
			' environment, cancelled ones included.
			.SelectText &= " WHERE gr.id_groupe = 0 OR gr.id_env = " & _Id_env.ToString

			.AddTableMappings("crmd_groupe")

		End With

		_DataAdapter_Societe = _DataObjectProvider.NewFillAdapter
		With _DataAdapter_Societe

			.SelectText = " SELECT id_societe,id_groupe,id_commercial,id_commercial_2,id_commercial_3, id_suivi_affaire FROM crmd_societe " & _
			" where id_env = " & _Id_env.ToString & " AND id_groupe > 0 AND annule = 0"
			.AddTableMappings("crmd_societe")

		End With

	End Sub
	Public Sub Init_Row_Groupe(ByVal Row As dsGroupe0.crmd_groupeRow)
		' --------------------------------------------------------
		' Initialisation de la ligne d'une table avec un nouveau
		' identifiant
		' --------------------------------------------------------

		With Row
			' CType to Byte overflows if _Id_env lies outside 0 to 255.
			.id_env = CType(_Id_env, Byte)
            .id_groupe = 0
			.annule = False
			.lib_groupe = ""
			.soundex = ""
			.site_web = ""
			.nb_sites = 0
			.nb_salaries = 0
			.id_nationalite = 0
		End With

	End Sub
	''' <summary>
	''' Loads the rows with this id into ds. Update_Detail_groupe later writes ds back through the
	''' same adapter.
	''' </summary>
	Public Function Fill_Detail_groupe(ByVal ds As dsGroupe0, ByVal p_id_groupe As Int32) As Boolean

		Const _PhaseError As String = "Fill_Detail_Groupe"

		With _DataAdapter_Detail
			.SelectParameters("@id_groupe") = p_id_groupe

			If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If
		End With

		Return True

	End Function
	Public Function Update_Detail_groupe(ByVal ds As dsGroupe0) As Boolean

		Const _PhaseError As String = "Update_Detail_Groupe"

		With _DataAdapter_Detail

			If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If
		End With

		Return True

	End Function

	Public Function Fill_Liste_groupe(ByVal ds As dsGroupe1) As Boolean

		Const _PhaseError As String = "Fill_Liste_Groupe"

		With _DataAdapter_Liste
            ' Groups are filled first, then companies. A failure at either step raises an error
            ' naming that step.
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError & " : groupe")
                Return False
            End If
		End With

        With _DataAdapter_Societe
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, _PhaseError & " : societe")
                Return False
            End If
        End With

		Return True

	End Function
	
	Public Function Remove_groupe(ByVal p_id_groupe As Int32) As Boolean

		Const _PhaseError As String = "Remove_groupe"

		With _DataObjectProvider.NewDataCommand
			' A soft delete: the row stays and only annule changes. The group list still shows it,
			' but GetId_ByLibelle skips it.
			.CommandText = "UPDATE crmd_groupe SET annule = 1 " & _
					"WHERE id_groupe = " & p_id_groupe.ToString
			If Not .ExecuteNonQuery() Then
				f_Catch_Error(.ErrorMsg, _PhaseError)
				Return False
			End If
		End With
		Return True

	End Function
	''' <summary>
	''' Reverses Remove_groupe by setting annule back to 0.
	''' </summary>
	Public Function UnRemove_groupe(ByVal p_id_groupe As Int32) As Boolean

		Const _PhaseError As String = "UnRemove_groupe"

		With _DataObjectProvider.NewDataCommand
			.CommandText = "UPDATE crmd_groupe SET annule = 0 " & _
					" WHERE id_groupe = " & p_id_groupe.ToString
			If Not .ExecuteNonQuery() Then
				f_Catch_Error(.ErrorMsg, _PhaseError)
				Return False
			End If
		End With
		Return True

	End Function

	Public Function GetId_ByLibelle(ByVal Lib_Groupe As String) As Boolean

		Const _PhaseError As String = "GetId_ByLibelle"

		With _DataObjectProvider.NewDataCommand

			f_Raz_Result()

			' The comparison ignores case because both sides are upper-cased, and only active
			' groups of this environment count. Lib_Groupe must not be Nothing, since ToUpper is
			' called on it.
			.CommandText = "SELECT id_groupe FROM crmd_groupe " & _
					 "WHERE UPPER(lib_groupe) = " & _
						 _DataObjectProvider.SQLvalue_String(Lib_Groupe.ToUpper) & _
					 " AND id_env = " & _Id_env.ToString & _
					 " AND annule = 0"

			If Not .ExecuteScalar() Then
				f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If


			' A group that is not found still returns True with Result_Id left at 0, so callers
			' must test Result_Id.
			If .NotFound Then
                Return True
			Else
				_Result_Id = CType(.Result, Int32)
                Return True
			End If

		End With
	End Function
	Public Function GetLibelle_ById(ByVal Id_Groupe As Int32) As Boolean

		Const _PhaseError As String = "GetLibelle_ById"

		With _DataObjectProvider.NewDataCommand

			f_Raz_Result()

			' Searches across all environments and includes cancelled groups. When nothing is
			' found, Result_Libelle stays empty.
			.CommandText = "SELECT lib_groupe FROM crmd_groupe " & _
					 "WHERE id_groupe = " & Id_Groupe.ToString


			If Not .ExecuteScalar() Then
				f_Catch_Error(.ErrorMsg, _PhaseError)
                Return False
			End If


            If .NotFound Then
                Return True
            Else
                _Result_Libelle = CType(.Result, String)
                Return True
            End If

		End With
	End Function

End Class
