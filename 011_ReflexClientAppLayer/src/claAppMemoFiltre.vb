' Decides which memos the current user profile may see, and manages the custom metadata and
' metadata fields attached to records. claAppMemoFiltre reads the profile from the bag given at
' construction and a favourites dataset loaded once at that time. It then either answers yes or no
' for one document-header row, or sets the filtre_mes, filtre_equipe and filtre_tous flags on a
' memo row. claAppMeta sits over claDataMeta, claDataGenerique and claAppModif: it loads,
' initialises, checks and saves meta data and meta field rows, and writes change traces through
' claAppModif before handing saves and removals to claDataMeta. It keeps the last failure text in
' ErrorMsg, which the save, remove and restore methods clear on entry.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Kernel

''' <summary>
''' Holds one user's context for memo visibility: the bag, the environment and user ids taken from
''' its profile, a visibility level and a favourites dataset.
''' </summary>
Public Class claAppMemoFiltre
	''' <summary>
	''' Filled in the constructor; if it is replaced through ds_ListeFavoris, later favourite checks
	''' in both filter methods use the replacement.
	''' </summary>
	Private _dsListeFavoris As dsFavoris1
	''' <summary>
	''' Read only by Filtrer_Memo_par_Table: below 1 only memos the user created pass, 1 or more
	''' adds the commercial, follow-up, task and favourite checks, and exactly 2 also adds the team
	''' checks. Filtrer_Memo_pour_Liste ignores it.
	''' </summary>
	Private _Niveau As Int16
	Private _oBag As claBag
	''' <summary>
	''' Copied from the profile at construction, while the commercial, follow-up and team checks
	''' read the profile live on every call.
	''' </summary>
	Private _Id_env As Integer
	Private _Id_user As Integer

	' KPER 3174 
	Public Sub New(ByVal p_oBag As claBag, ByVal p_Niveau As Int16)
		_oBag = p_oBag
		_Id_env = p_oBag.UserProfile.Id_Env
		_Id_user = p_oBag.UserProfile.Id_User
		_Niveau = p_Niveau
		_dsListeFavoris = New dsFavoris1

		' Favourites are read once here for this environment and user; favourites added afterwards
		' are not seen until a new instance is built or ds_ListeFavoris is replaced.
		Dim oAppFavoris As New claAppFavoris(Me._oBag.UserProfile.Id_Env, Me._oBag.UserProfile.Id_User)
		oAppFavoris.Fill_Liste_Favoris(Me._dsListeFavoris)
	End Sub

	Public Property ds_ListeFavoris() As dsFavoris1
		Get
			Return _dsListeFavoris
		End Get
		Set(Value As dsFavoris1)
			_dsListeFavoris = Value
		End Set
	End Property

	''' <summary>
	''' Runs the tests in order and returns True at the first match, so a cheap creator match skips
	''' every later lookup. Returns False when nothing matches.
	''' </summary>
	Public Function Filtrer_Memo_par_Table(ByVal p_id_table As Integer, ByVal p_row As dsDocHeader2.crmd_doc_headerRow) As Boolean
		Dim oProfile As claUserProfile
		oProfile = Me._oBag.UserProfile
		' Tested before the level check, so even at level 0 the creator still sees the memo.
		If p_row.id_user_creation = _Id_user Then
			Return True
		End If
		If _Niveau >= 1 Then
			' The > 0 guard keeps a user without a commercial id from matching every row whose
			' commercial columns hold 0; for example, a profile with Id_Commercial = 0 and a row
			' with id_commercial = 0 would otherwise pass.
			If oProfile.Id_Commercial > 0 Then
				' All three commercial columns of the row are compared, plus id_commercial_table.
				If p_row.id_commercial = oProfile.Id_Commercial OrElse p_row.id_commercial_2 = oProfile.Id_Commercial OrElse p_row.id_commercial_3 = oProfile.Id_Commercial OrElse p_row.id_commercial_table = oProfile.Id_Commercial Then
					Return True
				End If
			End If
			If oProfile.Id_Suivi_Affaire > 0 Then
				If p_row.id_suivi_affaire = oProfile.Id_Suivi_Affaire Then
					Return True
				End If
			End If
			'[KCRM-3422] On affiche également les mémos dont le SVU est créateur, action ou cloturant de la tache associé au mémo
			If p_id_table = eSchemaTable.crmd_action Then 'TACHE
				' The null tests run first because a typed DataRow getter throws on a DBNull
				' column; id_user_creation_table is read without such a test.
				If p_row.id_user_creation_table = _Id_user OrElse (Not p_row.Isid_user_action_tableNull AndAlso p_row.id_user_action_table = _Id_user) OrElse (Not p_row.Isid_user_cloture_tableNull AndAlso p_row.id_user_cloture_table = _Id_user) Then
					Return True
				End If
			End If
			Select Case p_id_table
				Case eSchemaTable.crmd_societe, eSchemaTable.crmd_contact, eSchemaTable.crmd_projet
					' Favourites are consulted only for these three tables, keyed by the table id
					' narrowed to Byte together with id_cle_table.
					If _dsListeFavoris.crmc_favoris.Contains(CByte(p_id_table), p_row.id_cle_table) Then
						Return True
					End If
			End Select
			If _Niveau = 2 Then
				' Team checks apply only when the profile reports a supervised team; otherwise
				' level 2 behaves like level 1.
				If oProfile.EquipeComEncadreeDefinie Then
					If oProfile.TabEquipeCom.Contains(CObj(p_row.id_commercial)) OrElse oProfile.TabEquipeCom.Contains(CObj(p_row.id_commercial_2)) OrElse oProfile.TabEquipeCom.Contains(CObj(p_row.id_commercial_3)) OrElse oProfile.TabEquipeCom.Contains(CObj(p_row.id_commercial_table)) Then
						Return True
					End If
					If oProfile.TabEquipeUser.Contains(CObj(p_row.id_user_creation)) Then
						Return True
					End If
					If p_id_table = eSchemaTable.crmd_action AndAlso (oProfile.TabEquipeUser.Contains(CObj(p_row.id_user_creation_table)) OrElse (Not p_row.Isid_user_action_tableNull AndAlso oProfile.TabEquipeUser.Contains(CObj(p_row.id_user_action_table))) OrElse (Not p_row.Isid_user_cloture_tableNull AndAlso oProfile.TabEquipeUser.Contains(CObj(p_row.id_user_cloture_table)))) Then
						Return True
					End If
				End If
			End If
		End If
		oProfile = Nothing
		Return False
	End Function

	''' <summary>
	''' Sets flags on the memo row only to True and never clears them, so a row that already carries
	''' a True flag keeps it; the caller must start from False for a fresh evaluation. p_Row_Societe
	''' may be Nothing, in which case the company checks are skipped.
	''' </summary>
	Public Sub Filtrer_Memo_pour_Liste(ByRef p_Row_Memo As dsMemo2.crmd_memoRow, _
	ByRef p_Row_Societe As dsMemo2.crmd_societeRow)
		Dim l_row_action As dsMemo2.crmd_actionRow = Nothing
		Dim l_row_opport As dsMemo2.crmd_opport_infoRow = Nothing
		Dim oProfile As claUserProfile
		oProfile = Me._oBag.UserProfile
		If p_Row_Societe IsNot Nothing Then
			' Same > 0 guard as in Filtrer_Memo_par_Table, so a user without a commercial id
			' matches nothing here.
			If oProfile.Id_Commercial > 0 Then
				If p_Row_Societe.id_commercial = oProfile.Id_Commercial OrElse p_Row_Societe.id_commercial_2 = oProfile.Id_Commercial OrElse p_Row_Societe.id_commercial_3 = oProfile.Id_Commercial Then
					p_Row_Memo.filtre_mes = True
				End If
			End If
			' Each later personal test is skipped once filtre_mes is True, which avoids fetching
			' the opportunity or task row without need.
			If Not p_Row_Memo.filtre_mes AndAlso oProfile.Id_Suivi_Affaire > 0 Then
				If p_Row_Societe.id_suivi_affaire = oProfile.Id_Suivi_Affaire Then
					p_Row_Memo.filtre_mes = True
				End If
			End If
		End If
		If Not p_Row_Memo.filtre_mes AndAlso p_Row_Memo.id_table = eSchemaTable.crmd_opport_info Then
			' The opportunity row is kept in l_row_opport, so the team block below reuses it
			' instead of fetching it a second time.
			l_row_opport = p_Row_Memo.getOpportunite()
			If l_row_opport IsNot Nothing AndAlso oProfile.Id_Commercial > 0 AndAlso l_row_opport.id_commercial = oProfile.Id_Commercial Then
				p_Row_Memo.filtre_mes = True
			End If
		End If
		'[KCRM-3422] On affiche également les mémos dont le SVU est créateur, action ou cloturant de la tache associé au mémo
		If Not p_Row_Memo.filtre_mes AndAlso p_Row_Memo.id_table = eSchemaTable.crmd_action Then
			' Kept in l_row_action for reuse by the team block in the same way.
			l_row_action = p_Row_Memo.getAction()
			If l_row_action IsNot Nothing AndAlso (l_row_action.id_user_creation = _Id_user OrElse (Not l_row_action.Isid_user_actionNull AndAlso l_row_action.id_user_action = _Id_user) OrElse (Not l_row_action.Isid_user_clotureNull AndAlso l_row_action.id_user_cloture = _Id_user)) Then
				p_Row_Memo.filtre_mes = True
			End If
		End If
		If Not p_Row_Memo.filtre_mes Then
			Select Case p_Row_Memo.id_table
				' Unlike Filtrer_Memo_par_Table, the table id is passed to Contains without a Byte
				' conversion.
				Case eSchemaTable.crmd_societe, eSchemaTable.crmd_contact, eSchemaTable.crmd_projet ' normal durable
					If _dsListeFavoris.crmc_favoris.Contains(p_Row_Memo.id_table, p_Row_Memo.id_cle_table) Then
						p_Row_Memo.filtre_mes = True
					End If
			End Select
		End If

		' The team flag is computed independently of filtre_mes, so one memo can end up with both
		' flags set.
		If oProfile.EquipeComEncadreeDefinie Then
			If p_Row_Societe IsNot Nothing Then
				If oProfile.TabEquipeCom.Contains(CObj(p_Row_Societe.id_commercial)) OrElse oProfile.TabEquipeCom.Contains(CObj(p_Row_Societe.id_commercial_2)) OrElse oProfile.TabEquipeCom.Contains(CObj(p_Row_Societe.id_commercial_3)) Then
					p_Row_Memo.filtre_equipe = True
				End If
			End If
			If Not p_Row_Memo.filtre_equipe AndAlso p_Row_Memo.id_table = eSchemaTable.crmd_opport_info Then
				' Fetched here only when the personal block did not already load it, for example
				' when filtre_mes became True from the company row first.
				If l_row_opport Is Nothing Then
					l_row_opport = p_Row_Memo.getOpportunite()
				End If
				If l_row_opport IsNot Nothing AndAlso oProfile.TabEquipeCom.Contains(CObj(l_row_opport.id_commercial)) Then
					p_Row_Memo.filtre_equipe = True
				End If
			End If
			If Not p_Row_Memo.filtre_equipe Then
				' A memo passes the team filter when either its creator or its last modifier
				' belongs to the team.
				If oProfile.TabEquipeUser.Contains(CObj(p_Row_Memo.id_user_creation)) OrElse oProfile.TabEquipeUser.Contains(CObj(p_Row_Memo.id_user_modif)) Then
					p_Row_Memo.filtre_equipe = True
				End If
			End If
			'[KCRM-3422] On affiche également les mémos dont le SVU est créateur, action ou cloturant de la tache associé au mémo
			If Not p_Row_Memo.filtre_equipe AndAlso p_Row_Memo.id_table = eSchemaTable.crmd_action Then
				If l_row_action Is Nothing Then
					l_row_action = p_Row_Memo.getAction()
				End If
				If l_row_action IsNot Nothing AndAlso (oProfile.TabEquipeUser.Contains(CObj(l_row_action.id_user_creation)) OrElse (Not l_row_action.Isid_user_actionNull AndAlso oProfile.TabEquipeUser.Contains(CObj(l_row_action.id_user_action))) OrElse (Not l_row_action.Isid_user_clotureNull AndAlso oProfile.TabEquipeUser.Contains(CObj(l_row_action.id_user_cloture)))) Then
					p_Row_Memo.filtre_equipe = True
				End If
			End If
		End If
		' filtre_tous follows the profile's "see all" privilege for the memo's table;
		' etablissement is covered here but not by the favourites test, and memos on any other
		' table never get this flag.
		Select Case p_Row_Memo.id_table
			Case eSchemaTable.crmd_societe, eSchemaTable.crmd_etablissement, eSchemaTable.crmd_contact, eSchemaTable.crmd_projet
				If oProfile.Privilege.VoirComboSocietesToutes Then
					p_Row_Memo.filtre_tous = True
				End If
			Case eSchemaTable.crmd_opport_info
				If oProfile.Privilege.VoirComboOpportunitesToutes Then
					p_Row_Memo.filtre_tous = True
				End If
			Case eSchemaTable.crmd_action
				If oProfile.Privilege.VoirComboActionsToutes Then
					p_Row_Memo.filtre_tous = True
				End If
		End Select
		oProfile = Nothing
	End Sub
End Class

 ''' <summary>
 ''' Application-level access to per-record metadata and its configurable fields, with change
 ''' tracing and localised error messages reported through ErrorMsg.
 ''' </summary>
 Public Class claAppMeta
   Private _DataMeta As claDataMeta
   Private _DataGenerique As claDataGenerique
   Private _AppModif As claAppModif
   Private _Id_env As Integer
   Private _Id_user As Integer
   ''' <summary>
   ''' Changed only through the VoirAnnules property, which also pushes the value into both data
   ''' objects; writing this field directly would leave them out of step.
   ''' </summary>
   Private _VoirAnnules As Boolean = False
   Private _ErrorMsg As String = ""

   'Dataset
   Private _ds_MetaList As dsMetaList0
   Private _ds_MetaListElt As dsMetaListElt0

   'Types de champs
   Private _LibFix_TypeChamp(6) As String
   ''' <summary>
   ''' Nothing until Fill_Liste_Type_Champ runs; each call builds a new table.
   ''' </summary>
   Private _dt_TypeChamp As DataTable

   '-------------------------------------------------------------------------------
   '	Constructeur
   '-------------------------------------------------------------------------------
   ' KPER 3174 
   Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer, ByVal p_Id_Table As eSchemaTable)
     _Id_env = p_Id_env
     _Id_user = p_Id_user
     _DataMeta = New claDataMeta(p_Id_env, p_Id_Table)
     _DataGenerique = New claDataGenerique(p_Id_env)
     _AppModif = New claAppModif()
   End Sub

   '-------------------------------------------------------------------------------
   '	ErrorMsg
   '-------------------------------------------------------------------------------
   Public ReadOnly Property ErrorMsg() As String
     Get
       Return _ErrorMsg
     End Get
   End Property

   '-------------------------------------------------------------------------------
   '	VoirAnnules
   '-------------------------------------------------------------------------------
   Public Property VoirAnnules() As Boolean
     Get
       Return _VoirAnnules
     End Get
     Set(ByVal Value As Boolean)
       _VoirAnnules = Value
       _DataGenerique.VoirAnnules = Value
       _DataMeta.VoirAnnules = Value
     End Set
   End Property

   '-------------------------------------------------------------------------------
   '	ds_ListeMetaChamp
   '-------------------------------------------------------------------------------
   Public ReadOnly Property ds_ListeMetaChamp() As dsMetaChamp0
     Get
       Return _DataMeta.ds_ListeMetaChamp
     End Get
   End Property

   '-------------------------------------------------------------------------------
   '	ds_MetaList
   '-------------------------------------------------------------------------------
   Public ReadOnly Property ds_MetaList() As dsMetaList0
     Get
       ' Loaded from the database on first access and cached; nothing here reloads it, and
       ' Fill_Liste_Type_Champ fills the same cache.
       If _ds_MetaList Is Nothing Then
         _ds_MetaList = New dsMetaList0
         f_Fill_Liste_Generique(_ds_MetaList)
       End If
       Return _ds_MetaList
     End Get
   End Property

   '-------------------------------------------------------------------------------
   '	ds_MetaListElt
   '-------------------------------------------------------------------------------
   Public ReadOnly Property ds_MetaListElt() As dsMetaListElt0
     Get
       ' Lazily loaded and cached in the same way as ds_MetaList.
       If _ds_MetaListElt Is Nothing Then
         _ds_MetaListElt = New dsMetaListElt0
         f_Fill_Liste_Generique(_ds_MetaListElt)
       End If
       Return _ds_MetaListElt
     End Get
   End Property

   '-------------------------------------------------------------------------------
   '	Raz_indicateurs
   '-------------------------------------------------------------------------------
   Private Sub f_Raz_indicateurs()
     _ErrorMsg = ""
   End Sub

   '-------------------------------------------------------------------------------
   '	f_Fill_Liste_Generique
   '-------------------------------------------------------------------------------
   Private Sub f_Fill_Liste_Generique(ByVal ds As DataSet)
     ' Clears the dataset and then uses its first table's name for the adapter, so the dataset
     ' must hold at least one table. Rows come back sorted by num_ordre.
     ds.Clear()
     With _DataGenerique
       .Initialiser_Adapter_Liste(ds, ds.Tables(0).TableName)
       .Ajouter_Orderby_Adapter_Liste(ds, "num_ordre")
       .Fill_Liste(ds)
     End With
   End Sub

   '-------------------------------------------------------------------------------
   '	LibFix_TypeChamp
   '-------------------------------------------------------------------------------
   Public ReadOnly Property LibFix_TypeChamp() As String()
     Get
       Return _LibFix_TypeChamp
     End Get
   End Property

   '-------------------------------------------------------------------------------
   '	dt_TypeChamp
   '-------------------------------------------------------------------------------
   Public ReadOnly Property dt_TypeChamp() As DataTable
     Get
       Return _dt_TypeChamp
     End Get
   End Property

   '-------------------------------------------------------------------------------
   ' Init_Detail_Meta_data
   '-------------------------------------------------------------------------------
   Public Sub Init_Detail_Meta_data(ByVal ds As dsMetaData0)
     Dim row_Struct As dsMetaData0.crmd_meta_dataRow

     ' Leaves exactly one row, with defaults set by claDataMeta, in the Added state;
     ' Update_Detail_Meta_data and HasChanges use that state to tell a new record from a loaded
     ' one.
     ds.Clear()
     row_Struct = ds.crmd_meta_data.Newcrmd_meta_dataRow
     _DataMeta.Init_Row_Meta_Data(row_Struct)
     ds.crmd_meta_data.Addcrmd_meta_dataRow(row_Struct)
   End Sub

   '-------------------------------------------------------------------------------
   ' Fill_Detail_Meta_data_ById
   '-------------------------------------------------------------------------------
   Public Function Fill_Detail_Meta_data_ById(ByVal ds As dsMetaData0, _
   ByVal p_id_meta_data As Int32) As eAppRetour
     ds.Clear()
     ' Unlike the key-based fill, this neither calls AcceptChanges nor creates a blank row when
     ' nothing is found.
     If Not _DataMeta.Fill_Detail_Meta_Data_ById(ds, p_id_meta_data) Then
       Return eAppRetour.errAccesDonnees
     End If
     Return eAppRetour.AppOk
   End Function

   '-------------------------------------------------------------------------------
   ' Fill_Detail_Meta_data_ByCle
   '-------------------------------------------------------------------------------
   Public Function Fill_Detail_Meta_data_ByCle(ByVal ds As dsMetaData0, _
   ByVal p_id_cle_table As Int32) As eAppRetour
     ds.Clear()
     If Not _DataMeta.Fill_Detail_Meta_Data_ByCle(ds, p_id_cle_table) Then
       Return eAppRetour.errAccesDonnees
     End If

     ' When no metadata exists for the key, a blank new row is supplied so the caller can edit it
     ' and save it as a new record.
     If ds.crmd_meta_data.Rows.Count = 0 Then
       Init_Detail_Meta_data(ds)
       Return eAppRetour.AppNoData
     End If

     ' Marks the loaded rows Unchanged, so later change extraction and HasChanges compare against
     ' these values.
     ds.AcceptChanges()
     Return eAppRetour.AppOk
   End Function

   '-------------------------------------------------------------------------------
   ' Update_Detail_Meta_data
   '-------------------------------------------------------------------------------
   Public Function Update_Detail_Meta_data(ByVal ds As dsMetaData0, _
   ByVal p_id_cle_table As Int32) As Boolean
     Dim row_meta_data As dsMetaData0.crmd_meta_dataRow

     ' Expects row 0 to exist, as left by the fill or Init methods; an empty table throws here.
     row_meta_data = CType(ds.crmd_meta_data.Rows(0), dsMetaData0.crmd_meta_dataRow)
     f_Raz_indicateurs()

     If row_meta_data.RowState = DataRowState.Added Then
       ' A new row still holding its defaults counts as success without taking an id or writing
       ' anything.
       If Not _DataMeta.Has_New_Row_Changes(row_meta_data) Then
         Return True
       End If

       ' A next id of 0 is treated as failure, and ErrorMsg stays empty in that case.
       row_meta_data.id_meta_data = g_DataLayer.GetNextId(eSchemaTable.crmd_meta_data)
       If row_meta_data.id_meta_data = 0 Then Return False
       row_meta_data.id_cle_table = p_id_cle_table

       ' The add trace is written before the row itself is saved.
       If Not _AppModif.Trace_Add(eSchemaTable.crmd_meta_data, _
       row_meta_data.id_meta_data) Then
         _ErrorMsg = _AppModif.ErrorMsg
         Return False
       End If
     Else
       ' For a loaded row, the changes against its original values are extracted for the trace
       ' before the save.
       If Not _AppModif.Extract_Changes(ds, eSchemaTable.crmd_meta_data, _
       row_meta_data.id_meta_data, "") Then
         _ErrorMsg = _AppModif.ErrorMsg
         Return False
       End If
     End If

     If Not _DataMeta.Update_Detail_Meta_Data(ds) Then Return False
     ' After a successful save the row becomes Unchanged, so HasChanges returns False and the next
     ' save takes the existing-row branch.
     ds.AcceptChanges()
     Return True
   End Function

   '-------------------------------------------------------------------------------
   ' Remove_Meta_data_ByCle
   '-------------------------------------------------------------------------------
   Public Function Remove_Meta_data_ByCle(ByVal p_id_cle_table As Int32) As Boolean
     ' Works on its own dataset, so the caller's data is not touched.
     Dim ds_MetaData As New dsMetaData0
     Dim row_MetaData As dsMetaData0.crmd_meta_dataRow

     f_Raz_indicateurs()

     'Récupération de la config
     If Not _DataMeta.Fill_Detail_Meta_Data_ByCle(ds_MetaData, _
     p_id_cle_table) Then
       Return False
     End If
     ' Having nothing to remove counts as success.
     If ds_MetaData.crmd_meta_data.Rows.Count = 0 Then Return True
     row_MetaData = CType(ds_MetaData.crmd_meta_data.Rows(0), _
       dsMetaData0.crmd_meta_dataRow)

     'Suppression logique de l'élément
     If Not _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_meta_data, _
     row_MetaData.id_meta_data) Then
       _ErrorMsg = _AppModif.ErrorMsg
       Return False
     End If

     'Suppression physique de la config XML
     If Not _DataMeta.Remove_Meta_Data_ById(row_MetaData.id_meta_data) Then
       Return False
     End If

     Return True
   End Function

   '-------------------------------------------------------------------------------
   ' UnRemove_Meta_data_ByCle
   '-------------------------------------------------------------------------------
   Public Function UnRemove_Meta_data_ByCle(ByVal p_id_cle_table As Int32) As Boolean
     Dim ds_MetaData As New dsMetaData0
     Dim row_MetaData As dsMetaData0.crmd_meta_dataRow

     f_Raz_indicateurs()

     'Récupération de la config
     If Not _DataMeta.Fill_Detail_Meta_Data_ByCle(ds_MetaData, _
     p_id_cle_table) Then
       Return False
     End If
     ' As in the removal, a missing record is reported as success.
     If ds_MetaData.crmd_meta_data.Rows.Count = 0 Then Return True
     row_MetaData = CType(ds_MetaData.crmd_meta_data.Rows(0), _
       dsMetaData0.crmd_meta_dataRow)

     'Restauration logique de l'élément
     If Not _AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_meta_data, _
     row_MetaData.id_meta_data) Then
       _ErrorMsg = _AppModif.ErrorMsg
       Return False
     End If

     'Restauration de la config XML
     If Not _DataMeta.UnRemove_Meta_Data_ById(row_MetaData.id_meta_data) Then
       Return False
     End If

     Return True
   End Function

   '-------------------------------------------------------------------------------
   ' HasChanges
   '-------------------------------------------------------------------------------
   Public Function HasChanges(ByVal ds As dsMetaData0) As Boolean
     Dim Str_DS As Boolean = False
     Dim row_Struct As dsMetaData0.crmd_meta_dataRow

     ' Needs row 0. A new row is judged by claDataMeta against its defaults, so a freshly
     ' initialised row reports no changes; a loaded row relies on dataset change tracking.
     row_Struct = CType(ds.crmd_meta_data.Rows(0), dsMetaData0.crmd_meta_dataRow)
     If row_Struct.RowState = DataRowState.Added Then
       Return _DataMeta.Has_New_Row_Changes(row_Struct)
     Else
       Return DatasetTools.HasChanges(ds)
     End If
   End Function

   '-------------------------------------------------------------------------------
   '	New_Detail_Meta_champ
   '-------------------------------------------------------------------------------
   Public Function New_Detail_Meta_champ(ByVal ds As dsMetaChamp0, _
   ByVal p_num_colonne As Integer) As Boolean
     Dim row_Champ As dsMetaChamp0.crmp_meta_champRow

     ' Cleared first, so the dataset is left empty when a check below fails.
     ds.Clear()

     ' Only columns 1 and 2 are accepted; for example, 3 is rejected with a localised message that
     ' includes the number.
     If p_num_colonne < 1 Or p_num_colonne > 2 Then
       _ErrorMsg = g_Local.GetText("_#0127", "Numéro de colonne %1 incorrect", New String() {CStr(p_num_colonne)})
       Return False
     End If
     row_Champ = ds.crmp_meta_champ.Newcrmp_meta_champRow
     ' claDataMeta picks the line and field numbers for the given column; values outside 1 to 30,
     ' such as 0 or 31, are rejected before an id is taken.
     _DataMeta.Init_Row_Meta_Champ(row_Champ, p_num_colonne)

     If row_Champ.ecran_num_ligne < 1 Or row_Champ.ecran_num_ligne > 30 Then
       _ErrorMsg = g_Local.GetText("_#0128", "Numéro de ligne %1 incorrect", New String() {CStr(row_Champ.ecran_num_ligne)})
       Return False
     End If
     If row_Champ.num_champ < 1 Or row_Champ.num_champ > 30 Then
       _ErrorMsg = g_Local.GetText("_#0129", "Numéro de champ %1 incorrect", New String() {CStr(row_Champ.num_champ)})
       Return False
     End If

     ' The id is requested only after every check has passed.
     row_Champ.id_meta_champ = g_DataLayer.GetNextId(eSchemaTable.crmp_meta_champ)
     ds.crmp_meta_champ.Addcrmp_meta_champRow(row_Champ)
     Return True
   End Function

   '-------------------------------------------------------------------------------
   '	Fill_Detail_Meta_champ
   '-------------------------------------------------------------------------------
   Public Sub Fill_Detail_Meta_champ(ByVal ds As dsMetaChamp0, _
   ByVal p_id_Meta_champ As Integer)
     ds.Clear()
     _DataMeta.Fill_Detail_Meta_Champ(ds, p_id_Meta_champ)
   End Sub

   '-------------------------------------------------------------------------------
   '	Add_Detail_Meta_champ
   '-------------------------------------------------------------------------------
   Public Function Add_Detail_Meta_champ(ByVal ds As dsMetaChamp0) As Boolean
     Dim row As dsMetaChamp0.crmp_meta_champRow

     ' Row 0 must exist, as left by New_Detail_Meta_champ or Fill_Detail_Meta_champ.
     row = CType(ds.crmp_meta_champ.Rows(0), dsMetaChamp0.crmp_meta_champRow)
     f_Raz_indicateurs()
     'Controle des données
     If Not f_Rule_Meta_champ_Liste(row) Then Return False
     'Mise a jour du champ
     If Not _DataMeta.Update_Detail_Meta_Champ(ds) Then Return False
     Return True
   End Function

   '-------------------------------------------------------------------------------
   '	Update_Detail_Meta_champ
   '-------------------------------------------------------------------------------
   Public Function Update_Detail_Meta_champ(ByVal ds As dsMetaChamp0) As Boolean
     Dim row As dsMetaChamp0.crmp_meta_champRow

     ' Same steps as Add_Detail_Meta_champ: rule check first, then the save through claDataMeta.
     row = CType(ds.crmp_meta_champ.Rows(0), dsMetaChamp0.crmp_meta_champRow)
     f_Raz_indicateurs()
     'Controle des données
     If Not f_Rule_Meta_champ_Liste(row) Then Return False
     'Mise a jour du champ
     If Not _DataMeta.Update_Detail_Meta_Champ(ds) Then Return False
     Return True
   End Function

   '-------------------------------------------------------------------------------
   '	Update_Colonne_Meta_Champ
   '-------------------------------------------------------------------------------
   Public Function Update_Colonne_Meta_Champ(ByVal p_id_Meta_champ As Integer, _
   ByVal p_nouveau_num_colonne As Integer) As Boolean
     ' No rule check is done and ErrorMsg is not reset here.
     Return _DataMeta.Update_Colonne_Meta_Champ(p_id_Meta_champ, p_nouveau_num_colonne)
   End Function

   '-------------------------------------------------------------------------------
   '	Fill_Liste_Type_Champ
   '-------------------------------------------------------------------------------
   Public Sub Fill_Liste_Type_Champ()
     Dim i As Integer
     Dim row As DataRow

     ' Shares the lazy cache with the ds_MetaList property, so the list count below reflects the
     ' first load.
     If _ds_MetaList Is Nothing Then
       _ds_MetaList = New dsMetaList0
       f_Fill_Liste_Generique(_ds_MetaList)
     End If

     _LibFix_TypeChamp(eMetaTypeChamp.TEXTE) = g_Local.GetText("_#0130", "Texte")
     _LibFix_TypeChamp(eMetaTypeChamp.ENTIER) = g_Local.GetText("_#0131", "Nombre entier")
     _LibFix_TypeChamp(eMetaTypeChamp.DECIMAL) = g_Local.GetText("_#0132", "Nombre décimal")
     _LibFix_TypeChamp(eMetaTypeChamp.JOUR) = g_Local.GetText("_#0133", "Date")
     _LibFix_TypeChamp(eMetaTypeChamp.JOUR_HEURE) = g_Local.GetText("_#0134", "Date et heure")
     _LibFix_TypeChamp(eMetaTypeChamp.BOOLEEN) = g_Local.GetText("_#0135", "Case à cocher")
     ' The list label is set only when at least one list exists; otherwise that slot keeps its
     ' previous value, which is Nothing on the first call.
     If _ds_MetaList.crmp_meta_list.Rows.Count > 0 Then
       _LibFix_TypeChamp(eMetaTypeChamp.LISTE) = g_Local.GetText("_#0136", "Liste")
     End If

     _dt_TypeChamp = New DataTable
     With _dt_TypeChamp
       .Columns.Add("id", System.Type.GetType("System.Byte"))
       .Columns.Add("libelle", System.Type.GetType("System.String"))
       ' GetUpperBound returns 6, so exactly seven rows are added with ids 0 to 6, including a
       ' slot whose label may not be set.
       For i = 0 To _LibFix_TypeChamp.GetUpperBound(0)
         row = .NewRow
         row("id") = i
         row("libelle") = _LibFix_TypeChamp(i)
         .Rows.Add(row)
       Next
     End With
   End Sub

   '-------------------------------------------------------------------------------
   '	Fill_Liste_Meta_Elt_ByList
   '-------------------------------------------------------------------------------
   Public Sub Fill_Liste_Meta_Elt_ByList(ByVal ds As dsMetaListElt0, _
   ByVal p_id_Meta_list As Integer, ByVal p_sort_libelle As Boolean, _
   ByVal p_with_id_zero As Boolean)
     ds.Clear()
     _DataMeta.Fill_Liste_Meta_Elt_ByList(ds, p_id_Meta_list, _
       p_sort_libelle, p_with_id_zero)
   End Sub

   '-------------------------------------------------------------------------------
   '	ListeParam_Get_table_Champs
   '-------------------------------------------------------------------------------
   Public Sub ListeParam_Get_table_Champs(ByRef _dtChamps As dsListeConfig.dtListeChampDataTable, _
   ByVal p_id_Meta_champ As Integer, ByVal p_groupe As String)
     ' Appends column descriptions to the caller's table without clearing it, one per active field
     ' in claDataMeta's cached ds_ListeMetaChamp.
     Dim i As Integer = 0
     Dim row As dsListeConfig.dtListeChampRow
     Dim row_Champ As dsMetaChamp0.crmp_meta_champRow

     For Each row_Champ In _DataMeta.ds_ListeMetaChamp.crmp_meta_champ.Rows
       If row_Champ.actif Then
         row = CType(_dtChamps.NewRow, dsListeConfig.dtListeChampRow)
         With row
           ' Positions count active fields only; if fields 1 and 3 are active and field 2 is not,
           ' they get positions 1 and 2.
           i += 1
           .PickerPosition = i
           ' With p_id_Meta_champ = 5 and num_champ = 3, this gives FieldName "meta_t5c3",
           ' TableAlias "md5" and ColumnName "val_champ_3".
           .FieldName = "meta_t" & CStr(p_id_Meta_champ) & "c" & row_Champ.num_champ.ToString
           .TableAlias = "md" & CStr(p_id_Meta_champ)
           .ColumnName = "val_champ_" & row_Champ.num_champ.ToString
           .HeaderText = row_Champ.lib_champ
           .LongName = row_Champ.lib_champ
           .GroupName = p_groupe
           .GridEnabled = True
           .FilterEnabled = True
           .SumVisible = False
           .JoinTable = ""
           .JoinId = 0
           .Width = 75
           .ColumnCast = True
           ' Chooses the display style from the field type; decimals carry their digit count,
           ' booleans join "boolean", lists join "crmp_meta_list_elt" by id_meta_list, and any
           ' other type is shown as text.
           Select Case row_Champ.type_champ
             Case CByte(eMetaTypeChamp.ENTIER)
               .id_Style = eSchemaStyleChampListe.seChampListe_Num_Entier
             Case CByte(eMetaTypeChamp.DECIMAL)
               .id_Style = eSchemaStyleChampListe.seChampListe_Num_Monetaire
               .DecimalDigits = row_Champ.nb_decimale
             Case CByte(eMetaTypeChamp.JOUR)
               .id_Style = eSchemaStyleChampListe.seChampListe_Calend
             Case CByte(eMetaTypeChamp.JOUR_HEURE)
               .id_Style = eSchemaStyleChampListe.seChampListe_DateHeure
             Case CByte(eMetaTypeChamp.BOOLEEN)
               .id_Style = eSchemaStyleChampListe.Booleen
               .JoinTable = "boolean"
             Case CByte(eMetaTypeChamp.LISTE)
               .id_Style = eSchemaStyleChampListe.seChampListe_Texte
               .JoinTable = "crmp_meta_list_elt"
               .JoinId = row_Champ.id_meta_list
             Case Else
               .id_Style = eSchemaStyleChampListe.seChampListe_Texte
           End Select
         End With
         _dtChamps.Rows.Add(row)
       End If
     Next
   End Sub

   '-------------------------------------------------------------------------------
   '	f_Rule_Meta_champ_Liste
   '-------------------------------------------------------------------------------
   Private Function f_Rule_Meta_champ_Liste(ByVal p_row As dsMetaChamp0.crmp_meta_champRow) As Boolean
     'Verif id_meta_liste
     If p_row.type_champ = eMetaTypeChamp.LISTE Then
       ' A list-type field must reference a list; id 0 is refused.
       If p_row.id_meta_list = 0 Then
         _ErrorMsg = g_Local.GetText("_#0137", "Le choix d'une liste est obligatoire")
         Return False
       End If
     Else
       ' For every other type the list reference is forced to 0 on the row itself, so that value
       ' is what gets saved.
       p_row.id_meta_list = 0
     End If

     'Verif nb_decimale
     If p_row.type_champ = eMetaTypeChamp.DECIMAL Then
       ' Decimal fields need 1 to 10 digits; for example, 0 or 11 is refused.
       If p_row.nb_decimale < 1 Or p_row.nb_decimale > 10 Then
         _ErrorMsg = g_Local.GetText("_#0138", "Le nombre de décimales est incorrect")
         Return False
       End If
     Else
       ' For non-decimal types the digit count is reset to 0 in the same in-place way.
       p_row.nb_decimale = 0
     End If

     Return True
   End Function
 End Class
