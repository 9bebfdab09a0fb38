' Reads and writes the user-defined extra fields of one schema table: their definitions in
' crmp_meta_champ, the values of each record in crmd_meta_data (val_champ_1 to val_champ_30), and
' the pick-list elements in crmp_meta_list_elt. The constructor picks a connection, loads the
' table's field definitions into _ds_ListeMetaChamp and builds the two value adapters. Later calls
' read that field list to default, normalise or test the value columns by field type. Every
' failure goes through f_Catch_Error, which stores ErrorMsg and raises an error. A shared helper
' also builds SQL fragments that join these values into a configurable list query.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ReflexClient.StorageArea
Imports Calrevo.Data

#End Region

Public Class claDataMeta

#Region "Variables Membres"

  ''' <summary>
  ''' Supplies the adapters and commands, all bound to the connection chosen in the constructor.
  ''' </summary>
  Private _DataObjectProvider As Calrevo.Data.claDataObjectProvider
	''' <summary>
	''' Built in the constructor; reads a value row by its id and, through Update_Detail_Meta_Data,
	''' writes the flag and all value columns.
	''' </summary>
	Private _DataAdapter_Detail_Data_ById As Calrevo.Data.claDataAdapter
	''' <summary>
	''' Built in the constructor; reads only, selecting value rows by table id and key of the owning
	''' record.
	''' </summary>
	Private _DataAdapter_Detail_Data_ByCle As Calrevo.Data.claDataAdapter
  ''' <summary>
  ''' Built on first use by Fill_Detail_Meta_Champ or Update_Detail_Meta_Champ, so it stays Nothing
  ''' until one of them runs.
  ''' </summary>
  Private _DataAdapter_Detail_Champ As Calrevo.Data.claDataAdapter

  ''' <summary>
  ''' Table whose fields are handled; the instance keeps it for life and sends its number as
  ''' id_table in the queries.
  ''' </summary>
  Private _Id_Table As eSchemaTable
  ''' <summary>
  ''' Field definitions of _Id_Table, ordered by screen position; every type-driven loop in the
  ''' class walks these rows.
  ''' </summary>
  Private _ds_ListeMetaChamp As dsMetaChamp0
  ''' <summary>
  ''' Count of val_champ_N columns given a write parameter, so value columns above 30 are never
  ''' saved.
  ''' </summary>
  Private _ctMax_champs As Integer = 30

  Private _Result_Id As Integer
  Private _Result_Libelle As String
  Private _Result_Max As Integer

  ''' <summary>
  ''' When False, Fill_Liste_Meta_Elt_ByList leaves out list elements whose annule flag is set.
  ''' </summary>
  Private _VoirAnnules As Boolean = False
  Private _ErrorMsg As String = ""

#End Region

#Region "Interface"
  ''' <summary>
  ''' Defaults to the crmd_contact table and connection 1.
  ''' </summary>
  Public Sub New(ByVal p_Id_env As Integer)
    MyClass.New(p_Id_env, eSchemaTable.crmd_contact, 1)
  End Sub

  Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_Table As eSchemaTable)
    MyClass.New(p_Id_env, p_Id_Table , 1)
  End Sub

  ''' <summary>
  ''' Any connection number other than 1 or 2 raises through f_Catch_Error, so no instance is built
  ''' without a provider.
  ''' </summary>
  Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_Table As eSchemaTable, ByVal p_num_connexion As Byte)
    Select Case p_num_connexion
      Case 1
        _DataObjectProvider = New Calrevo.Data.claDataObjectProvider(g_Cnx1)
      Case 2
        _DataObjectProvider = New Calrevo.Data.claDataObjectProvider(g_Cnx2)
      Case Else
        f_Catch_Error("Internal error : incorrect connexion number", "New")
    End Select

    _Id_Table = p_Id_Table

    _ds_ListeMetaChamp = New dsMetaChamp0
    ' A table value of zero or less skips the field load, leaving _ds_ListeMetaChamp empty, so the
    ' type-driven methods then touch no columns.
    If p_Id_Table > 0 Then
      f_fill_Liste_MetaChamp()
    End If

    ' Both value adapters are built here, before any fill or update can use them.
    f_Initialiser_Adapter_Detail_Data_ById()
    f_Initialiser_Adapter_Detail_Data_ByCle()

  End Sub

  Public ReadOnly Property Result_Id() As Integer
    Get
      Return _Result_Id
    End Get
  End Property

  Public ReadOnly Property Result_Libelle() As String
    Get
      Return _Result_Libelle
    End Get
  End Property

  Public ReadOnly Property ds_ListeMetaChamp() As dsMetaChamp0
    Get
      Return _ds_ListeMetaChamp
    End Get
  End Property

  Public Property VoirAnnules() As Boolean
    Get
      Return _VoirAnnules
    End Get
    Set(ByVal Value As Boolean)
      _VoirAnnules = Value
    End Set
  End Property

  Public ReadOnly Property ErrorMsg() As String
    Get
      Return _ErrorMsg
    End Get
  End Property

#End Region

#Region "Controle Erreur"

  ''' <summary>
  ''' Prefixes the message with the class and phase, keeps it in ErrorMsg, then raises it as error
  ''' vbObjectError + 513 with the phase as source.
  ''' </summary>
  Private Sub f_Catch_Error(ByVal p_ErrorMsg As String _
                          , ByVal p_ErrorPhase As String)

    _ErrorMsg = p_ErrorMsg & vbNewLine & "Phase   : ClaDataMeta / " & p_ErrorPhase
    Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)

  End Sub

#End Region

#Region "Méthodes"

  ''' <summary>
  ''' Clears the result pair and the last error message.
  ''' </summary>
  Private Sub f_Raz_Result()
    _Result_Id = 0
    _Result_Libelle = ""
    _ErrorMsg = ""


  End Sub

#End Region

#Region "Meta_Champ"

  ''' <summary>
  ''' Fields come ordered by screen column, then line. The list is read by an adapter of its
  ''' own, so _DataAdapter_Detail_Champ keeps its write commands.
  ''' </summary>
  Public Function f_fill_Liste_MetaChamp() As Boolean
 

    ' Uses a throwaway adapter, so the query built here never touches the member adapters'
    ' parameters.
    Dim l_Adapter As Calrevo.Data.claDataAdapter = _DataObjectProvider.NewDataAdapter()
    With l_Adapter
      .SelectText = "SELECT * FROM crmp_meta_champ"
      ' CInt turns the enum into its number for the SQL text.
      .SelectText &= " WHERE id_table = " & CStr(CInt(_Id_Table))
      .SelectText &= " ORDER BY ecran_num_colonne, ecran_num_ligne"

      .AddTableMappings("crmp_meta_champ")
      ' Fill adds into the dataset built in the constructor; the rows already loaded there are not
      ' removed first.
      If .Fill(_ds_ListeMetaChamp) = False Then
        f_Catch_Error(.ErrorMsg, "Fill_Liste_MetaChamp")
        Return False
      End If
    End With

    Return True

  End Function

#End Region

#Region "Meta_Data"

  Private Sub f_Initialiser_Adapter_Detail_Data_ById()
    Dim i As Integer

    _DataAdapter_Detail_Data_ById = _DataObjectProvider.NewDataAdapter
    _DataAdapter_Detail_Data_ById.AddTableMappings("crmd_meta_data")
    With _DataAdapter_Detail_Data_ById

      ' The row id is both the select key and the update key; it is sent as a column only on
      ' insert.
      .AddSelectParameter("@id_meta_data", "id_meta_data", eDataType.Integer, False)
      .SelectText = "SELECT * FROM crmd_meta_data WHERE id_meta_data = @id_meta_data"
      ' Parameters added as write parameters go into both insert and update, so the annule flag
      ' and every value column can change on update.
      .AddWriteParameter("@annule", "annule", eDataType.Boolean, False)

      ' One string parameter per value column, val_champ_1 to val_champ_30, whatever fields the
      ' table defines.
      For i = 1 To _ctMax_champs
        .AddWriteParameter("@val_champ_" & i.ToString, "val_champ_" & i.ToString, eDataType.String, False)
      Next

      ' Table id and owning-record key are insert parameters only, so an update cannot move a
      ' value row to another record.
      .AddInsertParameter("@id_meta_data", "id_meta_data", eDataType.Integer, False)
      .AddInsertParameter("@id_table", "id_table", eDataType.Bigint, False)
      .AddInsertParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)

      .AddWhereParameter("@id_meta_data", "id_meta_data", eDataType.Integer, False)
      .BuildWriteCommands()

    End With
  End Sub

  ''' <summary>
  ''' Select only; no write commands are built, so changes loaded through this adapter are saved
  ''' with Update_Detail_Meta_Data.
  ''' </summary>
  Private Sub f_Initialiser_Adapter_Detail_Data_ByCle()

    _DataAdapter_Detail_Data_ByCle = _DataObjectProvider.NewDataAdapter
    _DataAdapter_Detail_Data_ByCle.AddTableMappings("crmd_meta_data")
    With _DataAdapter_Detail_Data_ByCle
      .AddSelectParameter("@id_table", "id_table", eDataType.Bigint, False)
      .AddSelectParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
      ' Normally one row per table and record, but nothing here limits it; later steps use the
      ' first row.
      .SelectText = "SELECT * FROM crmd_meta_data WHERE id_table = @id_table  AND id_cle_table = @id_cle_table "
    End With

  End Sub
  ''' <summary>
  ''' Edits one field definition; the table and the field number are written only on insert, so an
  ''' update keeps a field's column slot.
  ''' </summary>
  Private Sub f_Initialiser_Adapter_Detail_Champ()

    _DataAdapter_Detail_Champ = _DataObjectProvider.NewDataAdapter()

    _DataAdapter_Detail_Champ.AddTableMappings("crmp_meta_champ")

    With _DataAdapter_Detail_Champ

      .AddSelectParameter("@id_meta_champ", "id_meta_champ", eDataType.Integer, False)

      .SelectText = "SELECT * FROM crmp_meta_champ WHERE id_meta_champ = @id_meta_champ "

      .AddWriteParameter("@lib_champ", "lib_champ", eDataType.String, False)
      .AddWriteParameter("@actif", "actif", eDataType.Boolean, False)
      .AddWriteParameter("@type_champ", "type_champ", eDataType.Bigint, False)
      .AddWriteParameter("@id_meta_list", "id_meta_list", eDataType.Smallint, False)
      .AddWriteParameter("@nb_decimale", "nb_decimale", eDataType.Bigint, False)
      .AddWriteParameter("@ecran_num_colonne", "ecran_num_colonne", eDataType.Bigint, False)
      .AddWriteParameter("@ecran_num_ligne", "ecran_num_ligne", eDataType.Bigint, False)

      .AddInsertParameter("@id_meta_champ", "id_meta_champ", eDataType.Integer, False)
      .AddInsertParameter("@id_table", "id_table", eDataType.Bigint, False)
      .AddInsertParameter("@num_champ", "num_champ", eDataType.Bigint, False)

      .AddWhereParameter("@id_meta_champ", "id_meta_champ", eDataType.Integer, False)

      .BuildWriteCommands()

    End With

  End Sub

  ''' <summary>
  ''' Normalises the numeric fields of type 6 in the first value row only, so any further rows in ds
  ''' stay as they were read.
  ''' </summary>
  Public Sub f_Controler_Meta_Data(ByVal ds As dsMetaData0)


    ' An empty result, such as a record with no extra values yet, is left alone.
    If ds.crmd_meta_data.Rows.Count = 0 Then Exit Sub

    Dim row_data As dsMetaData0.crmd_meta_dataRow
    Dim row_champ As dsMetaChamp0.crmp_meta_champRow

    Dim nom_champ As String
    Dim Value As String

    row_data = CType(ds.crmd_meta_data.Rows(0), dsMetaData0.crmd_meta_dataRow)

    With row_data
      For Each row_champ In ds_ListeMetaChamp.crmp_meta_champ.Rows
        Select Case row_champ.type_champ
          Case 6
            nom_champ = "val_champ_" & row_champ.num_champ.ToString
            ' DBNull and empty text both become "0", so a type 6 field never reads as blank after
            ' a fill.
            If IsDBNull(row_data(nom_champ)) Then
              row_data(nom_champ) = "0"
            Else
              If String.IsNullOrEmpty(CStr(row_data(nom_champ))) Then
                row_data(nom_champ) = "0"
              Else
                Value = CStr(row_data(nom_champ))
                ' Val keeps only the leading number, with "." as the decimal mark: "12.50 EUR"
                ' gives 12.5 and "3,5" gives 3.
                row_data(nom_champ) = Val(Value)
              End If
            End If
        End Select
      Next
    End With
  End Sub

  ''' <summary>
  ''' Returns True once any defined field holds something other than the default Init_Row_Meta_Data
  ''' put there, so a new row can be told apart from an untouched one.
  ''' </summary>
  Public Function Has_New_Row_Changes(ByVal p_Row_data As dsMetaData0.crmd_meta_dataRow) As Boolean
    Dim champ As String
    Dim changes As Boolean = False

    Dim row_data As dsMetaData0.crmd_meta_dataRow
    Dim row_champ As dsMetaChamp0.crmp_meta_champRow

    row_data = p_Row_data

    With row_data
      For Each row_champ In ds_ListeMetaChamp.crmp_meta_champ.Rows
        champ = "val_champ_" & row_champ.num_champ.ToString
        ' A DBNull field counts as unchanged; changes keeps its earlier value, which is False
        ' because the loop ends at the first True.
        If Not IsDBNull(row_data(champ)) Then
          Select Case row_champ.type_champ
            ' Text fields differ from their default only when non-empty; "0" counts as a change
            ' here.
            Case 0
              changes = Not (row_data(champ) = "")
            Case 1
              changes = Not (row_data(champ) = "0")
            Case 2
              changes = Not (row_data(champ) = "0")
            Case 5
              changes = Not (row_data(champ) = "0")
            Case 6
              changes = Not (row_data(champ) = "0")
            ' Types 3 and 4 get no default in Init_Row_Meta_Data, so any non-null value there
            ' counts as a change.
            Case 3
              changes = True
            Case 4
              changes = True
          End Select
        End If

        ' Stops at the first changed field; a type not listed leaves changes as it was.
        If changes Then Exit For

      Next
    End With

    Return changes
  End Function


  ''' <summary>
  ''' A new row of the table, not saved: each defined field holds the default that
  ''' Has_New_Row_Changes compares with ("" for type 0, "0" for types 1, 2, 5 and 6), the others
  ''' stay DBNull.
  ''' </summary>
  Public Sub Init_Row_Meta_Data(ByVal Row As dsMetaData0.crmd_meta_dataRow)
    Dim row_champ As dsMetaChamp0.crmp_meta_champRow

    With Row
      ' The id 0 and key 0 stand until the caller sets the owning record and the save sets the row
      ' id.
      .id_meta_data = 0
      .id_table = _Id_Table
      .id_cle_table = 0
      .annule = False
      For Each row_champ In ds_ListeMetaChamp.crmp_meta_champ.Rows
        Select Case row_champ.type_champ
          Case 0
            Row("val_champ_" & row_champ.num_champ.ToString) = ""
          Case 1, 2, 5, 6
            Row("val_champ_" & row_champ.num_champ.ToString) = "0"
        End Select
      Next
    End With
  End Sub

  Public Function Fill_Detail_Meta_Data_ById(ByVal ds As dsMetaData0 _
                                       , ByVal p_id_meta_data As Integer) As Boolean

    With _DataAdapter_Detail_Data_ById
      ' The parameter is reset on each call, because the adapter is shared by every call on this
      ' instance.
      .SelectParameters("@id_meta_data") = p_id_meta_data
      If .Fill(ds) = False Then
        f_Catch_Error(.ErrorMsg, "Fill_Detail_Meta_Data_ById")
        Return False
      End If
      ' Type 6 values are normalised right after the read, so callers get numeric text.
      f_Controler_Meta_Data(ds)
      Return True
    End With

  End Function
  Public Function Fill_Detail_Meta_Data_ByCle(ByVal ds As dsMetaData0 _
                                           , ByVal p_id_cle_table As Integer) As Boolean
    With _DataAdapter_Detail_Data_ByCle
      ' The table comes from the instance, so only values of _Id_Table are read here.
      .SelectParameters("@id_table") = _Id_Table
      .SelectParameters("@id_cle_table") = p_id_cle_table
      If .Fill(ds) = False Then
        f_Catch_Error(.ErrorMsg, "Fill_Detail_Meta_Data_ByCle")
        Return False
      End If
      f_Controler_Meta_Data(ds)
      Return True
    End With

  End Function

  ''' <summary>
  ''' Same shared adapter as Fill_Detail_Meta_Data_ByCle, but the caller names the table; type 6
  ''' normalisation still uses the field list of _Id_Table.
  ''' </summary>
  Public Function Fill_Detail_Meta_Data_ByTableCle(ByVal ds As dsMetaData0 _
                                          , ByVal p_id_table As Int16 _
                                          , ByVal p_id_cle_table As Integer) As Boolean

    With _DataAdapter_Detail_Data_ByCle
      .SelectParameters("@id_table") = p_id_table
      .SelectParameters("@id_cle_table") = p_id_cle_table
      If .Fill(ds) = False Then
        f_Catch_Error(.ErrorMsg, "Fill_Detail_Meta_Data_ByTableCle")
        Return False
      End If
      f_Controler_Meta_Data(ds)
      Return True
    End With

  End Function


  ''' <summary>
  ''' Writes through the ById adapter, whose commands set the annule flag and all 30 value columns;
  ''' rows read by key are saved here too.
  ''' </summary>
  Public Function Update_Detail_Meta_Data(ByVal ds As dsMetaData0) As Boolean

    With _DataAdapter_Detail_Data_ById
      If .Update(ds) = False Then
        f_Catch_Error(.ErrorMsg, "Update_Detail_Meta_Data")
        Return False
      End If
      Return True
    End With

  End Function

  Public Function Remove_Meta_Data_ById( _
      ByVal p_id_meta_data As Integer) As Boolean

    Dim LocalCommand As claDataCommand = _DataObjectProvider.NewDataCommand

    With LocalCommand

      ' Soft delete: the row stays and only annule is set, so UnRemove_Meta_Data_ById can bring it
      ' back.
      .CommandText = "UPDATE crmd_meta_data SET annule = 1 WHERE id_meta_data = " & p_id_meta_data.ToString
      If .ExecuteNonQuery() = False Then
        f_Catch_Error(.ErrorMsg, "Remove_Meta_Data_ById")
        Return False
      End If

    End With

    Return True

  End Function

  Public Function UnRemove_Meta_Data_ById( _
      ByVal p_id_meta_data As Integer) As Boolean

    Dim LocalCommand As claDataCommand = _DataObjectProvider.NewDataCommand

    With LocalCommand

      ' Clears the flag set by Remove_Meta_Data_ById.
      .CommandText = "UPDATE crmd_meta_data SET annule = 0 WHERE id_meta_data = " & p_id_meta_data.ToString
      If .ExecuteNonQuery() = False Then
        f_Catch_Error(.ErrorMsg, "UnRemove_Meta_Data_ById")
        Return False
      End If

    End With

    Return True

  End Function


  Public Function Delete_Meta_Data_ById( _
      ByVal p_id_meta_data As Integer) As Boolean

    Dim LocalCommand As claDataCommand = _DataObjectProvider.NewDataCommand

    With LocalCommand

      ' Hard delete: the row is removed and no flag is left to undo.
      .CommandText = "DELETE crmd_meta_data " & _
                     " WHERE id_meta_data = " & p_id_meta_data.ToString
      If .ExecuteNonQuery() = False Then
        f_Catch_Error(.ErrorMsg, "Delete_Meta_Data_ById")
        Return False
      End If

    End With

    Return True

  End Function

  Private Function f_Get_Next_num_ligne(ByVal p_num_colonne As Integer) As Integer

    Dim LocalCommand As claDataCommand = _DataObjectProvider.NewDataCommand

    With LocalCommand

			.CommandText = "SELECT MAX(ecran_num_ligne) FROM crmp_meta_champ" & _
			               " WHERE id_table = " & CStr(CInt(_Id_Table)) & _
			               " AND ecran_num_colonne = " & p_num_colonne.ToString
			If .ExecuteScalar = False Then
				f_Catch_Error(.ErrorMsg, "f_Get_Next_num_ligne")
				Return 0
			End If

			' Result holds the scalar from ExecuteScalar; DBNull here means no saved field in that
			' column.
			If IsDBNull(.Result) Then
				Return 1
			Else
				Return CInt(.Result + 1)
			End If
    End With

  End Function


	''' <summary>
	''' Next free field number of the table, from saved rows only: numbers 1, 2 and 7 give 8, none
	''' gives 1.
	''' </summary>
	Private Function f_Get_Next_num_champ() As Integer

		Dim LocalCommand As claDataCommand = _DataObjectProvider.NewDataCommand

		With LocalCommand

			.CommandText = "SELECT MAX(num_champ) FROM crmp_meta_champ" & _
			               " WHERE id_table = " & CStr(CInt(_Id_Table))
			If .ExecuteScalar = False Then
				f_Catch_Error(.ErrorMsg, "f_Get_Next_Num_Champ")
				Return 0
			End If

			If IsDBNull(.Result) Then
				Return 1
			Else
				Return CInt(.Result + 1)
			End If
		End With

	End Function


	''' <summary>
	''' A new active text field of the table, not saved, placed on the next free line of screen
	''' column p_num_colonne and given the next free field number.
	''' </summary>
	Public Sub Init_Row_Meta_Champ(ByVal Row As dsMetaChamp0.crmp_meta_champRow, ByVal p_num_colonne As Integer)
		With Row
			.id_meta_champ = 0
			.id_table = _Id_Table
			' Both numbers come from the database, so fields added in the dataset but not yet
			' saved are not counted.
			.num_champ = f_Get_Next_num_champ()
			.actif = True
			.lib_champ = ""
			.type_champ = 0
			.id_meta_list = 0
			.nb_decimale = 0
			.ecran_num_colonne = p_num_colonne
			' Placed after the last saved field of the column, as Update_Colonne_Meta_Champ does
			' on a move.
			.ecran_num_ligne = f_Get_Next_num_ligne(p_num_colonne)
		End With
	End Sub

	''' <summary>
	''' The adapter is built only when _DataAdapter_Detail_Champ is Nothing.
	''' </summary>
	Public Function Fill_Detail_Meta_Champ(ByVal ds As dsMetaChamp0 _
																			 , ByVal p_id_meta_champ As Integer) As Boolean

		' The adapter is built on first use, then kept for later fills and updates.
		If _DataAdapter_Detail_Champ Is Nothing Then
			f_Initialiser_Adapter_Detail_Champ()
		End If

		With _DataAdapter_Detail_Champ
			' Reset on each call because the adapter is shared with Update_Detail_Meta_Champ.
			.SelectParameters("@id_meta_champ") = p_id_meta_champ
			If .Fill(ds) = False Then
				f_Catch_Error(.ErrorMsg, "Fill_Detail_Meta_Champ")
				Return False
			End If

			Return True
		End With

	End Function


	Public Function Update_Detail_Meta_Champ(ByVal ds As dsMetaChamp0) As Boolean

		' Saving before any fill still works, because the adapter is built here as well.
		If _DataAdapter_Detail_Champ Is Nothing Then
			f_Initialiser_Adapter_Detail_Champ()
		End If

		With _DataAdapter_Detail_Champ
			If .Update(ds) = False Then
				f_Catch_Error(.ErrorMsg, "Update_Detail_Meta_Champ")
				Return False
			End If
			Return True
		End With

	End Function

  Public Function Update_Colonne_Meta_Champ(ByVal p_id_Meta_champ As Integer _
                                          , ByVal p_nouveau_num_colonne As Integer) As Boolean

    Dim LocalCommand As claDataCommand = _DataObjectProvider.NewDataCommand

    With LocalCommand

			' The next line is computed before the UPDATE runs, so a field moved into its own
			' column also moves to the end of that column.
			.CommandText = "UPDATE crmp_meta_champ" & _
			               " SET ecran_num_colonne = " & p_nouveau_num_colonne & _
			               ", ecran_num_ligne = " & f_Get_Next_num_ligne(p_nouveau_num_colonne) & _
			               " WHERE id_meta_champ = " & p_id_Meta_champ
			If .ExecuteNonQuery() = False Then
				f_Catch_Error(.ErrorMsg, "Update_Colonne_Meta_Champ")
				Return False
			End If
		End With

		Return True

	End Function

#End Region

#Region "Meta_Liste"

  ''' <summary>
  ''' Elements of one pick list, optionally with the element whose id is 0, and without cancelled
  ''' elements unless VoirAnnules is set.
  ''' </summary>
  Public Function Fill_Liste_Meta_Elt_ByList(ByVal ds As dsMetaListElt0, _
                                            ByVal p_id_Meta_list As Integer, _
                                            ByVal p_sort_libelle As Boolean, _
                                            ByVal p_with_id_zero As Boolean) As Boolean


    Dim _DataAdapter As claDataAdapter = _DataObjectProvider.NewDataAdapter

    With _DataAdapter
      .SelectText = "SELECT * FROM crmp_meta_list_elt"
      ' The brackets keep the OR inside, so the annule filter also applies to element 0: list 7
      ' with zero gives "WHERE (id_meta_list = 7 OR id_meta_list_elt = 0) AND annule = 0".
      .SelectText &= " WHERE (id_meta_list = " & p_id_Meta_list.ToString
      If p_with_id_zero Then
        .SelectText &= " OR id_meta_list_elt = 0)"
      Else
        .SelectText &= ")"

      End If


      If Not _VoirAnnules Then
        .SelectText &= " AND annule = 0"
      End If

      ' Sorted by label when p_sort_libelle is True, else by the list's own order.
      .SelectText &= " ORDER BY " & IIf(p_sort_libelle, "lib_meta_list_elt", "num_ordre")
      .AddTableMappings("crmp_meta_list_elt")
      If .Fill(ds) = False Then
        f_Catch_Error(.ErrorMsg, "Fill_Liste_Meta_Elt_ByList")
        Return False
      End If
    End With

    Return True

  End Function

	''' <summary>
	''' Same list as code and libelle columns, for any DataSet; no annule filter and no element 0
	''' are applied here.
	''' </summary>
	Public Function Fill_Liste_CodeLibelle(ByVal ds As DataSet, _
	                                        ByVal p_id_Meta_list As Integer) As Boolean

		Dim _DataAdapter As claDataAdapter = _DataObjectProvider.NewDataAdapter

		With _DataAdapter
			.SelectText = "SELECT id_meta_list_elt AS code, lib_meta_list_elt AS libelle"
			.SelectText &= " FROM crmp_meta_list_elt"
			.SelectText &= " WHERE id_meta_list = " & p_id_Meta_list.ToString
			.SelectText &= " ORDER BY num_ordre"
			.AddTableMappings("crmp_meta_list_elt")
			If .Fill(ds) = False Then
				f_Catch_Error(.ErrorMsg, "Fill_Liste_CodeLibelle")
				Return False
			End If
		End With

		Return True

	End Function


  ''' <summary>
  ''' Adds the chosen extra fields of one table to a list query: selected expressions and GROUP BY
  ''' terms, each ending in a comma, go into p_sql_select and p_sql_group; joins go into p_sql_join.
  ''' p_id_meta_data is used as the table id.
  ''' </summary>
  Public Shared Sub Construire_SQL_Liste_Parametrable( _
    ByRef p_dt_Champs As dsListeConfig.dtListeChampDataTable, _
    ByRef p_sql_select As String, _
    ByRef p_sql_group As String, _
    ByRef p_sql_join As String, _
    ByVal p_id_meta_data As Integer, _
    ByVal p_colonne_id_table_avec_alias As String _
    )
 

    Dim ajoutJoinMeta As Boolean = False
    Dim colonneSql As String = ""
    Dim sql_join_meta As String = ""

    Dim aliasChampMeta As String = ""
    Dim aliasChampCodeTable As String = ""
    Dim aliasTableMeta As String = ""

    Dim infoColonne As dsListeConfig.dtListeChampRow

    ' Alias of the value table; each list lookup gets the suffix "c" and the field number, so md3
    ' and md3c5 for table 3, field 5.
    aliasTableMeta = "md" & p_id_meta_data.ToString

    ' The same 30 value slots the ById adapter writes; a field is taken only if its alias is
    ' checked in p_dt_Champs.
    For i As Integer = 1 To 30

      aliasChampMeta = "meta_t" & p_id_meta_data.ToString & "c" & i.ToString

      If p_dt_Champs.FieldChecked(aliasChampMeta) Then

        infoColonne = p_dt_Champs.FindByFieldName(aliasChampMeta)

        ajoutJoinMeta = True
        colonneSql = aliasTableMeta & ".val_champ_" & i.ToString

        ' A list field shows its element label through its own join; "boolean" and empty JoinTable
        ' are read straight from the value column.
        If Not String.IsNullOrEmpty(infoColonne.JoinTable) _
            AndAlso infoColonne.JoinTable <> "boolean" Then
          aliasChampCodeTable = aliasTableMeta & "c" & i.ToString
          p_sql_select &= aliasChampCodeTable & ".lib_meta_list_elt AS " & aliasChampMeta & ","
          p_sql_group &= aliasChampCodeTable & ".lib_meta_list_elt,"
          ' Table 3, field 5 gives "LEFT OUTER JOIN crmp_meta_list_elt md3c5 ON (md3.val_champ_5 =
          ' md3c5.id_meta_list_elt AND md3c5.annule = 0)"; a cancelled element shows as NULL.
          sql_join_meta &= "LEFT OUTER JOIN crmp_meta_list_elt " & aliasChampCodeTable & " ON (" & colonneSql & " = " & aliasChampCodeTable & ".id_meta_list_elt AND " & aliasChampCodeTable & ".annule = 0) "

        Else
          If infoColonne.id_Style = eSchemaStyleChampListe.seChampListe_Num_Entier Then
            ' Whole numbers read 0 when the value is missing, and the text column is cast to INT.
            p_sql_select &= "CAST(ISNULL(" & colonneSql & ",0) AS INT) AS " & aliasChampMeta & ","
            p_sql_group &= colonneSql & ","
          ElseIf infoColonne.id_Style = eSchemaStyleChampListe.seChampListe_Num_Monetaire Then
            ' DecimalDigits sets the scale: 2 gives DECIMAL(15,2).
            p_sql_select &= "CAST(ISNULL(" & colonneSql & ",0) AS DECIMAL(15," & infoColonne.DecimalDigits & ")) AS " & aliasChampMeta & ","
            p_sql_group &= colonneSql & ","
          ElseIf infoColonne.id_Style = eSchemaStyleChampListe.Booleen Then
            p_sql_select &= "ISNULL(" & colonneSql & ",0) AS " & aliasChampMeta & ","
            p_sql_group &= colonneSql & ","
          Else
            p_sql_select &= colonneSql & " AS " & aliasChampMeta & ","
            p_sql_group &= colonneSql & ","
          End If
        End If

      End If

    Next

    ' The value table is joined only if at least one field was taken, and before the list joins,
    ' which refer to its alias.
    If ajoutJoinMeta Then
      ' The outer join keeps records with no value row; only the non-cancelled value row of this
      ' table and record is matched.
      p_sql_join &= "LEFT OUTER JOIN crmd_meta_data " & aliasTableMeta & " ON (" & _
                      p_colonne_id_table_avec_alias & " = " & aliasTableMeta & ".id_cle_table AND " & aliasTableMeta & ".id_table = " & p_id_meta_data.ToString & " AND " & aliasTableMeta & ".annule = 0) " & _
                      sql_join_meta
    End If


  End Sub

#End Region

End Class
