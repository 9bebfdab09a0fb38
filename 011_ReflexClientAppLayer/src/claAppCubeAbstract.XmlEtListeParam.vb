' Exports every cube table to XML files in a timestamped folder and imports them back from such a
' folder, and loads configuration keys from an XML file. It also builds the group and field tables
' that a list-configuration screen works on, seeded with the cube schema's default columns. Both
' public list-fill entry points first push the checked columns, filters, date bounds and localized
' labels into _DataCube, then ask it to fill or count. The export and import loops share one file
' naming rule, init_<table>.xml, so an export folder can be read back as is. Debug helpers
' substitute cube keywords in SQL text and evaluate $-formulas through _DataCube.
Imports System.Data
Imports VB = Microsoft.VisualBasic
Imports System.IO

Imports ReflexClient.DataLayer
Imports ReflexClient.Library
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.eSchemaStyleChampListe
Imports ReflexClient.StorageArea.eSchemaGroupe
Imports ReflexClient.StorageArea.eSchemaTable
Imports ReflexClient.StorageArea.eSchemaTableLibFix
Imports ReflexClient.StorageArea.eListAggregate
Imports ReflexClient.StorageArea.eFiltreAvancePosition
Imports ReflexClient.Library.FonctionsTransverses

Imports CalreVo.Kernel

Partial Public MustInherit Class claAppCubeAbstract
	''' <summary>
	''' Base folder under which ExportXML creates its "Export-XML" subfolder.
	''' </summary>
	Private _RepertoireSauvegardeCube As String

#Region " Méthodes publiques " 

	Public Sub ExportXML()
		Dim myTables As New StorageArea.claTables
		Dim p_nom_repertoire As String
		Dim bRetour As Boolean = True

		' The quoted literals keep the hyphens and the T as fixed text, so the folder name has no
		' colons, which Windows paths reject. Each export gets its own folder, down to the second.
		p_nom_repertoire = _RepertoireSauvegardeCube & "\Export-XML\" & _DataCube.ClientDataBaseName & "-" & Now.ToString("yyyy'-'MM'-'dd'T'HH'-'mm'-'ss")
		If Not Directory.Exists(p_nom_repertoire) Then
			System.IO.Directory.CreateDirectory(p_nom_repertoire)
		End If

		With myTables
			' TablesCube is read from index 1 through NbTablesCube, so the loop bounds start at 1.
			.InitTablesCube_Totalite()

			For i As Int16 = 1 To .NbTablesCube
				' The loop stops at the first table that fails. bRetour stays False, which
				' triggers the folder deletion below.
				bRetour = f_ExportXML_DataTable(.TablesCube(i), p_nom_repertoire)
				If bRetour = False Then
					' On casse la boucle.
					Exit For
				End If
			Next
		End With

		If bRetour Then
			Me.f_AffMsg( _
				g_Local.GetText("_#0126", "Export XML terminé.") & vbCr & vbCr & _
				g_Local.GetText("_#0220", "Répertoire d'export créé") & " :" & vbCr & _
				p_nom_repertoire, _
				MsgBoxStyle.Information, _
				"" _
			)
		Else
			' On failure the whole folder is removed, including tables already written, so no
			' partial export is left behind. The error message was already shown by
			' f_ExportXML_DataTable.
			If My.Computer.FileSystem.DirectoryExists(p_nom_repertoire) Then
				My.Computer.FileSystem.DeleteDirectory(p_nom_repertoire, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
			End If
		End If
	End Sub

	Private Function f_ExportXML_DataTable(ByVal p_nom_table As String, ByVal p_nom_repertoire As String) As Boolean
		' This name pattern must match the one InitDataTableCube_viaXML looks for, or an export
		' cannot be re-imported.
		Dim p_Nom_Fichier As String = p_nom_repertoire & "\init_" & p_nom_table & ".xml"
		Dim bRetour As Boolean
		Dim sMsg As String

		Try
			bRetour = _DataCube.ExportDataTableCube_versXML(p_nom_table, p_Nom_Fichier)
		Catch ex As Exception
			bRetour = False
			' The message depends on _DataCube.ErrorMsg, not on the caught exception. A memory
			' overflow gets a short text; any other failure appends ErrorMsg in full.
			If _DataCube.ErrorMsg.Contains("OutOfMemoryException") Then
				sMsg = _
					g_Local.GetText("_#0284", "Dépassement mémoire pour la table '%1'", p_nom_table) & vbCr & vbLf & _
					g_Local.GetText("_#0355", "L'opération a été annulée.")
			Else
				sMsg = _
					g_Local.GetText("_#0356", "Echec de l'export XML de la table '%1'", p_nom_table) & vbCr & vbLf & _
					g_Local.GetText("_#0355", "L'opération a été annulée.") & vbCr & vbLf & _
					_DataCube.ErrorMsg
			End If
			Me.f_AffMsg(sMsg, vbCritical, "")
		End Try
		' Without an exception this returns whatever ExportDataTableCube_versXML returned, and no
		' message is shown here for a False result.
		Return bRetour
	End Function

	Public Function ImportXML_Config(ByVal p_Nom_Fichier As String) As Boolean
		Dim xRow As DataRow
		Dim sMsg As String

		' ds_Export_Config is a class-level field, replaced on each call. It is cleared only on
		' the success path; after a read failure it keeps the new DataSet.
		ds_Export_Config = New DataSet
		Try
			ds_Export_Config.ReadXml(p_Nom_Fichier)
		Catch ex As System.Exception
			sMsg = g_Local.GetText("_#0358", "Echec de l'import XML de la configuration.") & vbCr & _
				g_Local.GetText("_#0359", "Fichier") & " : " & p_Nom_Fichier & vbCr & _
				ex.Message
			Me.f_AffMsg(sMsg, vbCritical, "")
			Return False
		End Try

		' Only the first table of the file is read. Each row must carry the columns table, cle and
		' valeur. Rows tagged "registre_text" go to the text register, and every other row goes to
		' Registre_WriteKey.
		For Each xRow In ds_Export_Config.Tables(0).Rows
			If xRow("table") = "registre_text" Then
				Me.Registre_Text_WriteKey(xRow("cle"), xRow("valeur"))
			Else
				Me.Registre_WriteKey(xRow("cle"), xRow("valeur"), False)
			End If
		Next
		ds_Export_Config = Nothing

		Return True
	End Function

	Public Function ImportXML(ByVal p_fichier_source As String) As Boolean
		Dim myTables As New StorageArea.claTables
		Dim s As String = g_Local.GetText("_#0353", "Chargement de") & " : "
		Dim nom_repertoire_source As String

		' The source folder is taken from the parent of the chosen file, so picking any file
		' inside an export folder imports every table from that folder.
		nom_repertoire_source = Directory.GetParent(p_fichier_source).FullName
		If Not My.Computer.FileSystem.DirectoryExists(nom_repertoire_source) Then
			Me.f_AffMsg("Internal error : unable to find the directory :" & vbCr & nom_repertoire_source, MsgBoxStyle.Critical, "")
			Return False
		End If

		With myTables
			.InitTablesCube_Totalite()

			For i As Int16 = 1 To .NbTablesCube
				' The percentage is truncated by Int. For example, table 3 of 8 gives 37.5, shown
				' as 37, and the last table gives 100.
				Me.ActualiseFenetreProgression(Int(i / .NbTablesCube * 100), s & .TablesCube(i))
				' The import ends on the first table that fails. Tables loaded before it are
				' neither cleared nor reloaded here.
				If Me.InitDataTableCube_viaXML(.TablesCube(i), nom_repertoire_source) = False Then
					' On casse la boucle.
					Return False
				End If
			Next
		End With

		Return True
	End Function

	Private Function InitDataTableCube_viaXML(ByVal p_nom_table As String, ByVal p_repertoire_source As String) As Boolean
		Dim p_Nom_Fichier As String = p_repertoire_source & "\init_" & p_nom_table & ".xml"
		Dim bRetour As Boolean
		Dim sMsg As String

		' Dir returns an empty string when the file is absent. The check gives a specific message
		' instead of letting _DataCube fail on a missing file.
		If Dir(p_Nom_Fichier) = "" Then
			Me.f_AffMsg("Internal Error : Unable to find : " & p_Nom_Fichier, vbExclamation, "")
			Return False
		End If

		Try
			bRetour = _DataCube.InitDataTableCube_viaXML(p_nom_table, p_Nom_Fichier)
		Catch ex As Exception
			bRetour = False
			sMsg = _
				g_Local.GetText("_#0360", "Echec de l'import XML de la table '%1'", p_nom_table) & vbCr & vbLf & _
				g_Local.GetText("_#0355", "L'opération a été annulée.") & vbCr & vbLf & _
				_DataCube.ErrorMsg
			Me.f_AffMsg(sMsg, MsgBoxStyle.Critical, "")
		End Try
		Return bRetour
	End Function

	Public Function ListeParam_Get_table_Groupes() As dsListeConfig.dtListeGroupeDataTable
		Dim dt_liste_groupes As New dsListeConfig.dtListeGroupeDataTable
		Dim dt_cube_groupes As dsCubeSchema.dtCubeGroupeDataTable
		Dim dv_cube_groupes As DataView
		Dim xRowListe As dsListeConfig.dtListeGroupeRow
		Dim xRowCubeGroupe As StorageArea.dsCubeSchema.dtCubeGroupeRow
		Dim xDRV As DataRowView
		Dim pos As Integer = 0

		dt_cube_groupes = _dsCubeSchema.dtCubeGroupe
		dv_cube_groupes = New DataView(dt_cube_groupes)
		dv_cube_groupes.RowFilter = ""
		' Rows are sorted by ascending position, so after the loop pos holds the last position,
		' normally the highest. With no groups at all it stays 0.
		dv_cube_groupes.Sort = "position"
		For Each xDRV In dv_cube_groupes
			xRowCubeGroupe = xDRV.Row
			xRowListe = dt_liste_groupes.NewRow
			With xRowListe
				.GroupName = xRowCubeGroupe.GroupName
				.LongName = xRowCubeGroupe.LongName
				.ParentName = xRowCubeGroupe.ParentName
				.Position = xRowCubeGroupe.Position
				pos = xRowCubeGroupe.Position
			End With
			dt_liste_groupes.Rows.Add(xRowListe)
		Next

		' The extra "conf" group always goes one past the last position. For example, positions 1,
		' 2 and 5 give conf position 6, and an empty schema gives position 1.
		xRowListe = dt_liste_groupes.NewRow
		With xRowListe
			.GroupName = "conf"
			.LongName = g_Local.GetText("_#0263", "Colonnes configurables")
			.ParentName = ""
			' La position du groupe Mesures est forcé arbitrairement à la fin.
			pos += 1
			.Position = pos
		End With
		dt_liste_groupes.Rows.Add(xRowListe)

		Return dt_liste_groupes
	End Function

	Public Function ListeParam_Get_table_Champs() As dsListeConfig.dtListeChampDataTable
		Dim dt_liste_Champs As New dsListeConfig.dtListeChampDataTable
		Dim dt_cube_Champs As dsCubeSchema.dtCubeChampDataTable
		Dim dv_cube_champs As DataView
		Dim xRowListe As dsListeConfig.dtListeChampRow
		Dim xRowCubeChamp As StorageArea.dsCubeSchema.dtCubeChampRow
		Dim xDRV As DataRowView

		dt_cube_Champs = _dsCubeSchema.dtCubeChamp
		dv_cube_Champs = New DataView(dt_cube_Champs)
		' Only fields flagged list_field are offered, in schema position order.
		dv_cube_Champs.RowFilter = "list_field=true"
		dv_cube_Champs.Sort = "position"
		For Each xDRV In dv_cube_Champs
			xRowCubeChamp = xDRV.Row
			xRowListe = dt_liste_Champs.NewRow
			With xRowListe
				.FieldName = xRowCubeChamp.FieldName
				.GroupName = xRowCubeChamp.GroupName
				.id_Style = xRowCubeChamp.List_Id_Style
				.GridEnabled = xRowCubeChamp.List_GridEnabled
				.FilterEnabled = xRowCubeChamp.List_FilterEnabled
				.SumVisible = xRowCubeChamp.List_SumVisible
				.Width = xRowCubeChamp.List_Width
				.DecimalDigits = xRowCubeChamp.List_DecimalDigits
				.PickerPosition = xRowCubeChamp.Position
				.Typ_Generique = xRowCubeChamp.Typ_Generique
				' -1 is below any order ListeParam_Init_table_Champs assigns, since those start at
				' 0.
				.Order = -1
				' DisplayTableId above 255 names a Libfix table, 1 to 255 names a regular table,
				' and 0 or less names none. For example, 300 resolves through Get_NomTable_Libfix.
				' Display-table fields take DisplayAlias and are marked as not cube-table fields.
				If xRowCubeChamp.List_InDisplayTable Then
					If xRowCubeChamp.DisplayTableId > 255 Then
						.JoinTable = claTables.Get_NomTable_Libfix(xRowCubeChamp.DisplayTableId)
					ElseIf xRowCubeChamp.DisplayTableId > 0 Then
						.JoinTable = claTables.Get_NomTable(xRowCubeChamp.DisplayTableId)
					Else
						.JoinTable = ""
					End If
					.TableAlias = xRowCubeChamp.DisplayAlias
					.IsCubeTableField = False
				Else
					' Cube-table fields always take JoinAlias. When DisplayTableId gives no table,
					' JoinTableId is tried as the regular table before falling back to no table.
					If xRowCubeChamp.DisplayTableId > 255 Then
						.JoinTable = claTables.Get_NomTable_Libfix(xRowCubeChamp.DisplayTableId)
						.TableAlias = xRowCubeChamp.JoinAlias
					ElseIf xRowCubeChamp.DisplayTableId > 0 Then
						.JoinTable = claTables.Get_NomTable(xRowCubeChamp.DisplayTableId)
						.TableAlias = xRowCubeChamp.JoinAlias
					ElseIf xRowCubeChamp.JoinTableId > 0 Then
						.JoinTable = claTables.Get_NomTable(xRowCubeChamp.JoinTableId)
						.TableAlias = xRowCubeChamp.JoinAlias
					Else
						.TableAlias = xRowCubeChamp.JoinAlias
						.JoinTable = ""
					End If
					.IsCubeTableField = True
				End If
				.CodColumn = xRowCubeChamp.CodColumn
				.JoinColumn = xRowCubeChamp.DisplayColumn
				.CodParent = xRowCubeChamp.CodParent
				.JoinParent = xRowCubeChamp.DisplayParent
				' Each parent falls back to the other one from the source row, so the order of
				' these two lines does not matter. When both are empty, both stay empty.
				If String.IsNullOrEmpty(.JoinParent) Then .JoinParent = xRowCubeChamp.CodParent
				If String.IsNullOrEmpty(.CodParent) Then .CodParent = xRowCubeChamp.DisplayParent
				If String.IsNullOrEmpty(xRowCubeChamp.List_HeaderText) Then
					' "//" in the short name becomes a space, so "Montant//HT" gives the header
					' "Montant HT".
					.HeaderText = xRowCubeChamp.ShortName.Replace("//", " ")
				Else
					.HeaderText = xRowCubeChamp.List_HeaderText
				End If
				If String.IsNullOrEmpty(xRowCubeChamp.List_LongName) Then
					.LongName = xRowCubeChamp.Cube_LongName
				Else
					.LongName = xRowCubeChamp.List_LongName
				End If
				' The list-specific SQL wins, then the cube SQL if it is not blank once trimmed,
				' and otherwise no expression.
				If Not String.IsNullOrEmpty(xRowCubeChamp.List_SQLSelect) Then
					.Expression = xRowCubeChamp.List_SQLSelect
				ElseIf Not String.IsNullOrEmpty(xRowCubeChamp.Cube_SQLSelect.Trim) Then
					.Expression = xRowCubeChamp.Cube_SQLSelect
				Else
					.Expression = ""
				End If

				' Keyword replacement runs after the fallbacks, so it applies whichever source
				' supplied the text.
				.HeaderText = Me.Mesure_Remplacer_MotsCles_Nom(.HeaderText)
				.LongName = Me.Mesure_Remplacer_MotsCles_Nom(.LongName)

				' Selection and column state start cleared. ListeParam_Init_table_Champs or the
				' user sets them afterwards.
				.JoinId = 0
				.Checked = False
				.Required = False
				.ColumnName = ""
				.ColumnCast = False
				.FilterText = ""
			End With
			dt_liste_Champs.Rows.Add(xRowListe)
		Next

		Return dt_liste_Champs
	End Function

	Public Sub ListeParam_Init_table_Champs(ByRef p_dt_Champs As dsListeConfig.dtListeChampDataTable)
		Dim p_dv_Champs As DataView
		Dim xRowCubeSelectField As StorageArea.dsCubeSchema.dtListColumnsRow
		Dim xDRV As DataRowView
		Dim pos_Order As Int32 = -1

		p_dv_Champs = New DataView(_dsCubeSchema.dtListColumns)
		p_dv_Champs.RowFilter = ""
		' Default columns are selected in position order with orders 0, 1, 2 and so on.
		' SelectField inserts or updates the matching config row.
		p_dv_Champs.Sort = "position"
		For Each xDRV In p_dv_Champs
			xRowCubeSelectField = xDRV.Row
			' c'est la fonction SelectField qui traite correctement l'insertion de la ligne de config.
			pos_Order += 1
			p_dt_Champs.SelectField(xRowCubeSelectField.FieldName, pos_Order)
		Next
	End Sub

	' Remplit un tableau avec les champs de filtre de la liste de base.
	Public Function ListeParam_Get_SelectFieldName() As String()
		Dim p_dv_Champs As DataView
		Dim xRowCubeFilter As StorageArea.dsCubeSchema.dtListFiltersRow
		Dim xDRV As DataRowView
		Dim pos_Order As Int32 = -1
		' Ten slots, all preset to "" so unused ones are empty strings rather than Nothing.
		' Filters beyond the tenth are dropped. For example, three filters fill slots 0 to 2 and
		' leave slots 3 to 9 empty.
		Dim lst_sort(9) As String

		lst_sort(0) = ""
		lst_sort(1) = ""
		lst_sort(2) = ""
		lst_sort(3) = ""
		lst_sort(4) = ""
		lst_sort(5) = ""
		lst_sort(6) = ""
		lst_sort(7) = ""
		lst_sort(8) = ""
		lst_sort(9) = ""

		p_dv_Champs = New DataView(_dsCubeSchema.dtListFilters)
		p_dv_Champs.RowFilter = ""
		p_dv_Champs.Sort = "position"
		For Each xDRV In p_dv_Champs
			xRowCubeFilter = xDRV.Row
			pos_Order += 1
			If pos_Order < 10 Then
				lst_sort(pos_Order) = xRowCubeFilter.FieldName
			End If
		Next

		Return lst_sort
	End Function

	Public Function ListeParam_Get_SortFieldName() As String()
		Dim lst_sort(2) As String

		' "0" marks a sort level with no field. There are three levels, matching the three
		' List_Sort_FieldName columns.
		lst_sort(0) = "0"
		lst_sort(1) = "0"
		lst_sort(2) = "0"
		If Not String.IsNullOrEmpty(_rowCubeInfo.List_Sort_FieldName1) Then lst_sort(0) = _rowCubeInfo.List_Sort_FieldName1
		If Not String.IsNullOrEmpty(_rowCubeInfo.List_Sort_FieldName2) Then lst_sort(1) = _rowCubeInfo.List_Sort_FieldName2
		If Not String.IsNullOrEmpty(_rowCubeInfo.List_Sort_FieldName3) Then lst_sort(2) = _rowCubeInfo.List_Sort_FieldName3
		Return lst_sort
	End Function

	Public Function ListeParam_Get_BreakFieldName() As String
		' "0" marks the absence of a break field, the same convention as the sort fields.
		If Not String.IsNullOrEmpty(_rowCubeInfo.List_Break_FieldName) Then Return _rowCubeInfo.List_Break_FieldName
		Return "0"
	End Function

	Public Function ListParam_Convert_CubeStyle_to_ListStyle(ByVal p_Id_Style As eCubeStyleMesure, ByVal p_Decimales As Integer) As eSchemaStyleChampListe
		Select Case p_Id_Style
			Case eCubeStyleMesure.mesure_heures
				Return seChampListe_Num_Heure
			Case eCubeStyleMesure.mesure_montant
				Return seChampListe_Num_Montant
			Case eCubeStyleMesure.mesure_pourcentage
				Return seChampListe_Num_Pourcentage
			Case eCubeStyleMesure.style_date
				Return seChampListe_Calend
			Case eCubeStyleMesure.style_datetime
				Return seChampListe_DateHeure
			' Days become an integer style with 0 decimals and a duration style otherwise. Any
			' style not listed falls back to integer.
			Case eCubeStyleMesure.mesure_jours
				If p_Decimales = 0 Then
					Return seChampListe_Num_Entier
				Else
					Return seChampListe_Num_Duree
				End If
			Case eCubeStyleMesure.mesure_quantite
				Return seChampListe_Num_Monetaire
			Case eCubeStyleMesure.style_texte
				Return seChampListe_Texte
			Case Else
				Return seChampListe_Num_Entier
		End Select
	End Function

	Public Function Get_Default_DecimalDigits(ByVal p_Id_Style As eCubeStyleMesure, ByVal p_Pour_Liste As Boolean) As Int16
		Select Case p_Id_Style
			Case eCubeStyleMesure.mesure_heures
				' Hours get 2 decimals for lists and 0 elsewhere. Amounts get 3, percentages and
				' quantities get 2, and everything else gets 0.
				If p_Pour_Liste Then Return 2 Else Return 0
			Case eCubeStyleMesure.mesure_montant
				Return 3
			Case eCubeStyleMesure.mesure_pourcentage
				Return 2
			Case eCubeStyleMesure.mesure_quantite
				Return 2
			Case Else
				Return 0
		End Select
	End Function

	Public Function ListeParam_Get_RowCount(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable) As Integer
		Me.f_ListeParam_Parametrer_Data(dt_Champs)
		' No DataSet is passed for a count request; the count is read from NbEnrResult afterwards.
		_DataCube.ListParam_Fill_Cube(Nothing, dt_Champs, eDemandeRequeteSQL.renvoyer_Count)
		Return _DataCube.NbEnrResult
	End Function

	Public Overridable Sub ListeParam_Fill_Liste( _
		ByVal ds_Liste As DataSet, _
		ByVal dt_Champs As dsListeConfig.dtListeChampDataTable, _
		ByVal p_Demande_Requete As StorageArea.eDemandeRequeteSQL _
	)
		Me.f_ListeParam_Parametrer_Data(dt_Champs)
		_DataCube.ListParam_Fill_Cube(ds_Liste, dt_Champs, p_Demande_Requete)
	End Sub

	Private Sub f_ListeParam_Parametrer_Data(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable)
		Dim dv_unchecked As DataView
		Dim xRowCube As dsListeConfig.dtListeChampRow
		Dim xDRV As DataRowView

		With _DataCube
			' Both lists are recreated on every call, so columns from a previous request never
			' carry over. ListeCatFilter is left empty here.
			.ListeCat = New ArrayList
			.ListeCatFilter = New ArrayList

			dv_unchecked = New DataView(dt_Champs)
			' Required fields are included even when unchecked. Sorting by order puts a required
			' field left at -1 before every selected column.
			dv_unchecked.RowFilter = "checked=true OR required=true"
			dv_unchecked.Sort = "order"
			For Each xDRV In dv_unchecked
				xRowCube = xDRV.Row
				.ListeCat.Add(xRowCube.FieldName)
			Next

			.Filtre_Avance = Filtre_Avance
			.Filtre_Specifique = Filtre_Specifique

			.NomChampAxeTemporel = Me.NomChampAxeTemporel
			.FiltreCategorie_DateDeb = Me.FiltreCategorie_DateDeb
			.FiltreCategorie_DateFin = Me.FiltreCategorie_DateFin

			' These placeholder labels are wrapped in angle brackets, except Text_NonCloture.
			.Text_Aucun = "<" & g_Local.GetText("_#0027", "Aucun") & ">"
			.Text_Inconnu = "<" & g_Local.GetText("_#0229", "Inconnu") & ">"
			.Text_NonRenseigne = "<" & g_Local.GetText("_#0001", "non renseigné") & ">"
			.Text_NonCloture = g_Local.GetText("_#0367", "Non clôturé")
		End With
	End Sub

#End Region

#Region " Raccourcis vers les données Cube "

	Public Function Debug_Remplacer_MotsCles_SQL(ByVal p_ChaineSQL As String) As String
		Dim pos_Sym_Dollar As Integer
		Dim pos_Sym_Fin_Formule As Integer
		Dim Chaine_Formule_Origine As String
		Dim Resultat As String = ""

		' The bracketed form is replaced first. Replacing the bare keyword first would turn
		' "[date_cube]" into a doubly bracketed name.
		p_ChaineSQL = p_ChaineSQL.Replace("[date_cube]", "[" & NomChampAxeTemporel & "]")
		p_ChaineSQL = p_ChaineSQL.Replace("date_cube", "[" & NomChampAxeTemporel & "]")

		p_ChaineSQL = p_ChaineSQL.Replace("[mesure_cube]", "[" & NomMesureDefaut & "]")
		p_ChaineSQL = p_ChaineSQL.Replace("mesure_cube", "[" & NomMesureDefaut & "]")

		' Each "$" up to the next ")" is run as "SELECT <formula>" and replaced by its result when
		' the result is not empty. A "$" with no later ")" is left untouched. The search resumes
		' one character after the current "$".
		pos_Sym_Dollar = p_ChaineSQL.IndexOf("$")
		Do While pos_Sym_Dollar > -1
			pos_Sym_Fin_Formule = p_ChaineSQL.IndexOf(")", pos_Sym_Dollar)
			If pos_Sym_Fin_Formule > -1 Then
				Chaine_Formule_Origine = p_ChaineSQL.Substring(pos_Sym_Dollar, pos_Sym_Fin_Formule - pos_Sym_Dollar + 1)
				Resultat = _DataCube.Debug_SQL_ExecuteScalar("SELECT " & Chaine_Formule_Origine, "").ToString
				If Resultat.Length > 0 Then
					p_ChaineSQL = p_ChaineSQL.Replace(Chaine_Formule_Origine, Resultat)
				End If
			End If
			pos_Sym_Dollar = p_ChaineSQL.IndexOf("$", pos_Sym_Dollar + 1)
		Loop
		Return p_ChaineSQL
	End Function

	Private Function Debug_SQL_Test_SQL(ByVal p_ChaineSQL As String, ByVal p_date As Date) As String
		Dim Resultat As String
		' Returns the SQL, an arrow and its scalar result, followed by _DataCube.Result_Request,
		' as display text.
		Resultat = _DataCube.Debug_SQL_ExecuteScalar(p_ChaineSQL, p_date).ToString
		Return p_ChaineSQL & " ==> " & Resultat & vbCrLf & _DataCube.Result_Request & vbCrLf
	End Function

#End Region

End Class
