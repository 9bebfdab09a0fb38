' Maintains the current user's list of recently consulted records, each row keyed by table id and
' record id with a consultation date. Update_Liste_Recents reloads the stored list and merges the
' client copy for contacts, companies, groups and opportunities through Add_Recent. It then trims
' each of those tables to its 20 latest entries and saves the result. The Set_Column_Recent
' overloads and Set_Column_Recent_BrowsingList copy that list onto list datasets by setting each
' matching row's recent flag and date. They then accept changes so these marks are not seen as
' pending edits.
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea

Public Class claAppRecents
#Region "propriétés privées"
	Private _DataRecents As claDataRecents
	Private _Id_env As Integer
	Private _Id_user As Integer
#End Region
#Region "Constructeurs, destructeurs"
	Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)
		Me._Id_env = p_Id_env
		Me._Id_user = p_Id_user
		' The data object is built from the user id alone; the environment id is only stored.
		Me._DataRecents = New claDataRecents(p_Id_user)
	End Sub
#End Region
#Region "Méthodes métiers"
       Public Sub Fill_Liste_Recents(ByVal ds As dsRecents1)
           ds.Clear()
           Me._DataRecents.Fill_Liste_Recents(ds)

       End Sub

	''' <summary>
	''' The entries in ds1 of the types whose lists show the recents (contacts, companies, groups,
	''' opportunities) are merged into a fresh copy from the database.
	''' </summary>
	Public Function Update_Liste_Recents(ByVal ds1 As StorageArea.dsRecents1) As Boolean
		Dim ds2 As New dsRecents1

		' The database copy is the base. Merging only adds rows or moves dates later, and trimming
		' is the only step that drops rows.
		Me._DataRecents.Fill_Liste_Recents(ds2)
		Me.f_Update_Liste_Recents(ds1, ds2, StorageArea.eSchemaTable.crmd_contact)
		Me.f_Update_Liste_Recents(ds1, ds2, StorageArea.eSchemaTable.crmd_societe)
		Me.f_Update_Liste_Recents(ds1, ds2, StorageArea.eSchemaTable.crmd_groupe)
		Me.f_Update_Liste_Recents(ds1, ds2, StorageArea.eSchemaTable.crmd_opport_info)

		' The return value is the data layer's save result; the merge itself has no failure path.
		If Me._DataRecents.Update_Liste_Recents(ds2) = False Then
			Return False
		End If

		Return True
	End Function

	Private Sub f_Update_Liste_Recents(ByVal ds1 As StorageArea.dsRecents1, ByVal ds2 As StorageArea.dsRecents1, ByVal id_table As StorageArea.eSchemaTable)
		Dim dvRec1 As New DataView(ds1.crmc_recents)
		Dim dvRec2 As New DataView(ds2.crmc_recents)
		Dim rowRec As dsRecents1.crmc_recentsRow
		Dim i As Integer
		Dim j As Integer = -1
		' Cap per table, applied after the merge so client and stored entries compete on date
		' alone.
		Dim max_recents As Integer = 20

		dvRec1.RowFilter = "id_table = " & id_table
		dvRec2.RowFilter = "id_table = " & id_table
		' Descending order puts the latest consultation at index 0, so indexes from 20 upward are
		' the oldest.
		dvRec2.Sort = "date_consultation DESC"

		For i = 0 To dvRec1.Count - 1
			rowRec = CType(dvRec1.Item(i).Row, dsRecents1.crmc_recentsRow)

			Me.Add_Recent(ds2, id_table, rowRec.id_recent, rowRec.date_consultation)
		Next

		' Deleting through the view removes the row from it, so j stays at 20 for each extra row.
		' Example: 25 rows leave j 0 to 19 untouched, then five deletions at index 20 keep the 20
		' latest. The loop bound is the count taken before any deletion.
		For i = 0 To dvRec2.Count - 1
			j += 1

			If j >= max_recents Then
				dvRec2.Delete(j)
				j -= 1
			End If
		Next
	End Sub

	Public Sub Add_Recent(ByVal ds As StorageArea.dsRecents1, ByVal id_table As Integer, ByVal id_recent As Integer, ByVal date_consultation As Date)
		Dim rowRec As dsRecents1.crmc_recentsRow

		' Looked up by the (id_table, id_recent) key, so a repeat visit to the same record updates
		' one row instead of adding a duplicate.
		rowRec = ds.crmc_recents.FindByid_tableid_recent(id_table, id_recent)

		If rowRec Is Nothing Then
			rowRec = ds.crmc_recents.Newcrmc_recentsRow
			rowRec.id_table = id_table
			rowRec.id_recent = id_recent
			rowRec.date_consultation = date_consultation
			ds.crmc_recents.Addcrmc_recentsRow(rowRec)
		Else
			' Only a later date wins: an existing 10:00 stays when 09:00 arrives and becomes 11:00
			' when 11:00 arrives.
			If rowRec.date_consultation < date_consultation Then
				rowRec.date_consultation = date_consultation
			End If
		End If
	End Sub

   Public Sub Set_Column_Recent(ByVal ds As dsSociete1, ByVal dsRec As dsRecents1)
		If ds Is Nothing Or dsRec Is Nothing Then
			Return
		End If

		' Walks the recents and looks up each company by id. Recents of other tables and companies
		' absent from ds are skipped.
		For Each rowRec As dsRecents1.crmc_recentsRow In dsRec.crmc_recents.Rows
			If rowRec.id_table = StorageArea.eSchemaTable.crmd_societe Then
				Dim rowSoc As dsSociete1.crmd_societeRow

				rowSoc = ds.crmd_societe.FindByid_societe(rowRec.id_recent)
				If rowSoc Is Nothing = False Then
					rowSoc.recent = True
					rowSoc.date_consultation = rowRec.date_consultation
				End If
			End If
		Next

		' Accepting changes turns the flag and date into original values, so the dataset shows no
		' pending edits from this marking.
		ds.AcceptChanges()
	End Sub

       Public Sub Set_Column_Recent_BrowsingList(ByVal ds As dsSociete1, ByVal dsRec As dsRecents1)
           If ds Is Nothing Or dsRec Is Nothing Then
               Return
           End If

           ' Gives the same result as the company overload of Set_Column_Recent, but iterates the
           ' company rows and looks each one up in the recents by key.
           For Each rowSoc As dsSociete1.crmd_societeRow In ds.crmd_societe.Rows
               Dim rowRec As dsRecents1.crmc_recentsRow

               rowRec = dsRec.crmc_recents.FindByid_tableid_recent((StorageArea.eSchemaTable.crmd_societe), rowSoc.id_societe)

               If rowRec Is Nothing = False Then
                   rowSoc.recent = True
                   rowSoc.date_consultation = rowRec.date_consultation
               End If
           Next

           ds.AcceptChanges()
       End Sub

	''' <summary>
	''' Same marking as the company overload, applied to contacts by id_contact.
	''' </summary>
	Public Sub Set_Column_Recent(ByVal ds As StorageArea.dsContact1, ByVal dsRec As StorageArea.dsRecents1)
		If ds Is Nothing Or dsRec Is Nothing Then
			Return
		End If

		For Each rowRec As dsRecents1.crmc_recentsRow In dsRec.crmc_recents.Rows
			If rowRec.id_table = StorageArea.eSchemaTable.crmd_contact Then
				Dim rowCont As dsContact1.crmd_contactRow

				rowCont = ds.crmd_contact.FindByid_contact(rowRec.id_recent)

				If rowCont Is Nothing = False Then
					rowCont.recent = True
					rowCont.date_consultation = rowRec.date_consultation
				End If
			End If
		Next

		ds.AcceptChanges()
	End Sub

	''' <summary>
	''' Same marking as the company overload, applied to groups by id_groupe.
	''' </summary>
	Public Sub Set_Column_Recent(ByVal ds As dsGroupe1, ByVal dsRec As dsRecents1)
		If ds Is Nothing Or dsRec Is Nothing Then
			Return
		End If

		For Each rowRec As dsRecents1.crmc_recentsRow In dsRec.crmc_recents.Rows
			If rowRec.id_table = StorageArea.eSchemaTable.crmd_groupe Then
				Dim rowGr As dsGroupe1.crmd_groupeRow

				rowGr = ds.crmd_groupe.FindByid_groupe(rowRec.id_recent)

				If rowGr Is Nothing = False Then
					rowGr.recent = True
					rowGr.date_consultation = rowRec.date_consultation
				End If
			End If
		Next

		ds.AcceptChanges()
	End Sub

	''' <summary>
	''' Same marking as the company overload, applied to opportunities by id_opport.
	''' </summary>
	Public Sub Set_Column_Recent(ByVal ds As StorageArea.dsOpport1, ByVal dsRec As StorageArea.dsRecents1)
		If ds Is Nothing Or dsRec Is Nothing Then
			Return
		End If

		For Each rowRec As dsRecents1.crmc_recentsRow In dsRec.crmc_recents.Rows
			If rowRec.id_table = StorageArea.eSchemaTable.crmd_opport_info Then
				Dim rowOp As dsOpport1.crmd_opport_infoRow

				rowOp = ds.crmd_opport_info.FindByid_opport(rowRec.id_recent)

				If rowOp Is Nothing = False Then
					rowOp.recent = True
					rowOp.date_consultation = rowRec.date_consultation
				End If
			End If
		Next

		ds.AcceptChanges()
	End Sub
#End Region
End Class
