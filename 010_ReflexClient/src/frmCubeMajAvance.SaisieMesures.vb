' Manages the measure settings of the advanced cube update form: configurable columns stored as
' keys under a root built from a prefix and an index, aggregated measures held in dt_MesuAgre, and
' ERP measures held in dt_MesuERP. Each editing action builds or copies a dtMesureRow and opens a
' modal editor form on it. Only when the user accepts does it save through _App_cube and refresh
' the matching cached list there. It then reloads the form with Formulaire_Saisie_Charger, which
' runs even after a cancel. Index allocators find the next free key root by scanning upward from
' the current maximum index.
Option Strict On
Option Explicit On

Imports CalreVo.Threading
Imports CalreVo.Kernel
Imports CalreVo.DBAK.Framework
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Controls

Partial Public Class frmCubeMajAvance
	Inherits System.Windows.Forms.Form


#Region "Saisie des mesures"
	''' <summary>
	''' Loads one configurable column into a one-row dtMesure table and a table of value/condition
	''' pairs, shows the column editor unless the configuration is being exported, and on acceptance
	''' rewrites every key. All keys are l_Racine plus a suffix: for prefix "mesure_conf" and index
	''' 3, the root is "mesure_conf" &amp; _ColonneConfigCube &amp; "3", the field name is
	''' "mesure_conf_3", and the long name is read from root &amp; "nom".
	''' </summary>
	Private Sub Mesure_Ouvrir_Fenetre_Colonne(ByVal p_PrefixeCol As String, ByVal p_LibCol As String, ByVal p_IndexCol As Integer)
		Dim l_Form As New frmCubeMajAvanceColonne
		Dim l_RetCode As Boolean = True
		Dim l_OK As Boolean = False
		Dim l_dtConfig As New dsMesureConfig.dtMesureDataTable
		Dim l_rowConfig As dsMesureConfig.dtMesureRow
		Dim l_dtCond As DataTable
		Dim l_drCond As DataRow
		Dim l_Nb As Integer
		Dim l_IsMesureSimple As Byte
		Dim l_Racine As String
		Dim l_Cle As String
		Dim l_Val As String

		l_rowConfig = l_dtConfig.InitNewRow

		l_Racine = p_PrefixeCol & _ColonneConfigCube & p_IndexCol.ToString
		' Type 1 marks a simple measure. Every other prefix gives 0, which makes
		' Mesure_RAZ_Colonne clear only the basic keys and the value/condition pairs.
		l_IsMesureSimple = CType(IIf(p_PrefixeCol = "mesure_conf", 1, 0), Byte)

		With l_rowConfig
			.FieldName = p_PrefixeCol & "_" & p_IndexCol
			.LongName = _App_cube.Registre_ReadKey(l_Racine & "nom", "", False)
			.ShortName = _App_cube.Registre_ReadKey(l_Racine & "nomc", "", False)
			' Only simple measures fall back to the group "mes_div" when no group is stored; other
			' columns keep an empty group.
			If l_IsMesureSimple = 1 Then
				.GroupName = _App_cube.Registre_ReadKey(l_Racine & "grp", "mes_div", False)
			Else
				.GroupName = _App_cube.Registre_ReadKey(l_Racine & "grp", "", False)
			End If
			.Index = CShort(p_IndexCol)
			.Confidentiel = CType(_App_cube.Registre_ReadKey(l_Racine & "cfd", "False", False), Boolean)

			' Display settings exist only for simple measures. Numeric keys go through Val, so
			' text that does not parse becomes 0, while Boolean keys must hold text that CType can
			' convert.
			If p_PrefixeCol = "mesure_conf" Then
				.id_Style = CShort(Val(_App_cube.Registre_ReadKey(l_Racine & "style", "1", False)))
				.Cube_Field = CType(_App_cube.Registre_ReadKey(l_Racine & "vcube", "True", False), Boolean)
				.Cube_DecimalDigits = CShort(Val(_App_cube.Registre_ReadKey(l_Racine & "deccube", "-1", False)))
				.Colorization = CInt(Val(_App_cube.Registre_ReadKey(l_Racine & "color", "1", False)))
				.List_Field = CType(_App_cube.Registre_ReadKey(l_Racine & "vlist", "True", False), Boolean)
				.List_DecimalDigits = CShort(Val(_App_cube.Registre_ReadKey(l_Racine & "dec", "0", False)))
				.List_SumVisible = CType(_App_cube.Registre_ReadKey(l_Racine & "total", "True", False), Boolean)
				.List_Width = CShort(Val(_App_cube.Registre_ReadKey(l_Racine & "larg", "75", False)))
			End If
		End With

		l_dtConfig.Rows.Add(l_rowConfig)

		' Holds the condition pairs: num_ordre keeps the key number, val and cond hold the full
		' texts, and l1_val and l1_cond hold only their first lines for display.
		l_dtCond = New DataTable()
		With l_dtCond.Columns
			.Add("num_ordre", System.Type.GetType("System.Int32"))
			.Add("val", System.Type.GetType("System.String"))
			.Add("cond", System.Type.GetType("System.String"))
			.Add("l1_val", System.Type.GetType("System.String"))
			.Add("l1_cond", System.Type.GetType("System.String"))
		End With

		' Pairs are numbered from 1 and read until the first empty val key, so a gap ends the
		' list. For example, if val1 and val2 are set and val3 is empty, the table gets two rows
		' even when val4 exists.
		l_Nb = 0
		Do
			l_Nb += 1

			l_Cle = l_Racine & "val" & l_Nb.ToString
			l_Val = _App_cube.Registre_Text_ReadKey(l_Cle, "", False)
			l_RetCode = (Not String.IsNullOrEmpty(l_Val))

			If l_RetCode Then
				l_drCond = l_dtCond.NewRow
				l_drCond("num_ordre") = l_Nb
				l_drCond("val") = l_Val
				l_Cle = l_Racine & "cond" & l_Nb.ToString
				l_drCond("cond") = _App_cube.Registre_Text_ReadKey(l_Cle, "", False)
				l_drCond("l1_val") = StringTools.Get_1stLine(CStr(l_drCond("val")))
				l_drCond("l1_cond") = StringTools.Get_1stLine(CStr(l_drCond("cond")))
				l_dtCond.Rows.Add(l_drCond)
			End If
		Loop While l_RetCode

		' In export mode no dialog is shown, and the values just read count as accepted, so they
		' are written back unchanged.
		If _App_cube.Mode_Export_Config Then
			l_OK = True
		Else

			With l_Form
				.RowMesure = l_rowConfig
				.dt_Req = l_dtCond
				.LibCol = p_LibCol
				.NomCol = p_PrefixeCol & "_" & p_IndexCol.ToString
				.IndexCol = p_IndexCol
				.TypeSaisie = l_IsMesureSimple
			End With

			l_Form.Formulaire_Configurer(_oBag, _App_cube)
			' The editor gets l_rowConfig and l_dtCond directly, and the results are read from
			' those same objects after the dialog closes.
			l_OK = (l_Form.ShowDialog() = System.Windows.Forms.DialogResult.OK)
			l_Form.Dispose()
		End If

		If l_OK Then
			' All existing keys are deleted first, so a shorter list of pairs leaves no old
			' valN/condN keys behind. If LongName was emptied, nothing is written back and the
			' column stays cleared.
			Mesure_RAZ_Colonne(l_Racine, l_IsMesureSimple)
			If (Not String.IsNullOrEmpty(l_rowConfig.LongName)) Then
				With l_rowConfig
					_App_cube.Registre_WriteKey(l_Racine & "nom", .LongName, False)
					_App_cube.Registre_WriteKey(l_Racine & "nomc", .ShortName, False)
					_App_cube.Registre_WriteKey(l_Racine & "grp", .GroupName, False)
					_App_cube.Registre_WriteKey(l_Racine & "cfd", CStr(.Confidentiel), False)

					If CBool(l_IsMesureSimple = 1) Then
						_App_cube.Registre_WriteKey(l_Racine & "style", .id_Style.ToString, False)
						_App_cube.Registre_WriteKey(l_Racine & "vcube", CStr(.Cube_Field), False)
						_App_cube.Registre_WriteKey(l_Racine & "vlist", CStr(.List_Field), False)
						_App_cube.Registre_WriteKey(l_Racine & "deccube", .Cube_DecimalDigits.ToString, False)
						_App_cube.Registre_WriteKey(l_Racine & "color", .Colorization.ToString, False)
						_App_cube.Registre_WriteKey(l_Racine & "dec", .List_DecimalDigits.ToString, False)
						_App_cube.Registre_WriteKey(l_Racine & "total", CStr(.List_SumVisible), False)
						_App_cube.Registre_WriteKey(l_Racine & "larg", .List_Width.ToString, False)
					End If
				End With

				Dim l_rowCond As DataRow
				l_Nb = 0
				' Pairs are renumbered from 1 in num_ordre order and those with an empty val are
				' skipped. The stored sequence therefore has no gaps, and the read loop above
				' finds every pair.
				For Each l_rowCond In l_dtCond.Select("", "num_ordre")
					If (Not String.IsNullOrEmpty(CType(l_rowCond("val"), String))) Then
						l_Nb += 1

						l_Cle = l_Racine & "val" & l_Nb.ToString
						_App_cube.Registre_Text_WriteKey(l_Cle, CStr(l_rowCond("val")))

						l_Cle = l_Racine & "cond" & l_Nb.ToString
						_App_cube.Registre_Text_WriteKey(l_Cle, CStr(l_rowCond("cond")))
					End If
				Next
			End If

			' Stamps "DateConfigCube" with the current time in ISO form. The refresh that follows
			' is chosen by the prefix; any prefix other than these two refreshes nothing.
			_App_cube.Registre_WriteKey_NotExporting("DateConfigCube", DateTimeTools.DateTimeToISO(Now), False)

			Select Case p_PrefixeCol
				Case "axe_conf"
					_App_cube.Refresh_Categories_Configurables()
				Case "mesure_conf"
					_App_cube.Refresh_Mesures_Simples_Specifiques()
			End Select

			' The form is only reloaded outside export mode, the same condition under which the
			' dialog was shown.
			If Not _App_cube.Mode_Export_Config Then
				Formulaire_Saisie_Charger()
			End If
		End If
	End Sub

	''' <summary>
	''' Deletes the stored keys of one column, and p_TypeSaisie chooses which sets go. Value 1
	''' removes the basic, display and pair keys; 2 removes the basic and display keys; 0 removes
	''' the basic and pair keys; any other value removes only the basic keys.
	''' </summary>
	Public Sub Mesure_RAZ_Colonne(ByVal p_RacineCol As String, ByVal p_TypeSaisie As Byte)
		_App_cube.Registre_DeleteKey(p_RacineCol & "nom")
		_App_cube.Registre_DeleteKey(p_RacineCol & "nomc")
		_App_cube.Registre_DeleteKey(p_RacineCol & "grp")
		_App_cube.Registre_DeleteKey(p_RacineCol & "cfd")
		If p_TypeSaisie = 1 OrElse p_TypeSaisie = 2 Then
			_App_cube.Registre_DeleteKey(p_RacineCol & "style")
			_App_cube.Registre_DeleteKey(p_RacineCol & "vcube")
			_App_cube.Registre_DeleteKey(p_RacineCol & "vlist")
			_App_cube.Registre_DeleteKey(p_RacineCol & "color")
			_App_cube.Registre_DeleteKey(p_RacineCol & "total")
			_App_cube.Registre_DeleteKey(p_RacineCol & "dec")
			_App_cube.Registre_DeleteKey(p_RacineCol & "larg")
		End If

		If p_TypeSaisie = 0 OrElse p_TypeSaisie = 1 Then
			Dim l_Cle As String
			Dim l_Val As String
			Dim l_Nb As Integer = 0
			Dim l_RetCode As Boolean
			Do
				l_Nb += 1
				l_Cle = p_RacineCol & "val" & l_Nb.ToString
				' Uses the same stop-at-the-first-empty scan as the reader, so pairs stored after
				' a gap are left in place.
				l_Val = _App_cube.Registre_Text_ReadKey(l_Cle, "", False)
				l_RetCode = (Not String.IsNullOrEmpty(l_Val))

				If l_RetCode Then
					_App_cube.Registre_Text_DeleteKey(l_Cle)
					l_Cle = p_RacineCol & "cond" & l_Nb.ToString
					_App_cube.Registre_Text_DeleteKey(l_Cle)
				End If
			Loop While l_RetCode
		End If
		' Also updates "DateConfigCube", so a caller that saves afterwards stamps the time a
		' second time.
		_App_cube.Registre_WriteKey_NotExporting("DateConfigCube", DateTimeTools.DateTimeToISO(Now), False)
	End Sub

	''' <summary>
	''' Has _App_cube apply the configurable columns to the base under a wait cursor. The default
	''' cursor is restored before either message box, and a failure shows _App_cube.ErrorMsg.
	''' </summary>
	Private Sub Mesure_Mettre_A_Jour_Base()

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		Dim l_RetCode As Boolean = _App_cube.Update_Colonnes_Configurables()

		If l_RetCode Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			MsgBox(g_Local.GetText("_#0582", "Mise à jour du cube terminée avec succès."), MsgBoxStyle.Information, "")
		Else
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			MsgBox(_App_cube.ErrorMsg, MsgBoxStyle.Critical, "")
		End If
	End Sub
#End Region

#Region "Saisie des mesures agrégées"
	''' <summary>
	''' Creates an aggregated measure from defaults: generic, group "mesgen_div", shown in the cube,
	''' hidden in the list. The dialog must return OK and leave a non-empty FieldCode.
	''' </summary>
	Private Sub MesuAgre_Action_Creer()
		Dim l_Form As New frmCubeMajAvanceMesuAgre
		Dim l_RowConfig As dsMesureConfig.dtMesureRow
		Dim l_OK As Boolean = False
		Dim l_Index As Integer

		l_RowConfig = dt_MesuAgre.InitNewRow()

		With l_RowConfig
			.Index = 0
			.Position = 0
			.Generic = True
			.Standard = False
			.FieldCode = ""
			.FieldName = ""
			.LongName = ""
			.ShortName = ""
			.GroupName = "mesgen_div"
			.Confidentiel = False
			.id_Style = 1
			.Cube_Field = True
			.List_Field = False
			.Cube_DecimalDigits = -1
			.Colorization = CShort(1)
			.List_SumVisible = True
			.List_Width = 75
			.List_DecimalDigits = 0
		End With

		With l_Form
			.RowMesure = l_RowConfig
			.dt_MesuAgre = dt_MesuAgre
		End With

		l_Form.Formulaire_Configurer(_oBag, _App_cube, eModeSaisie.Creation)
		l_OK = (l_Form.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(l_RowConfig.FieldCode))
		l_Form.Dispose()

		If l_OK Then
			' Index, position, key root and field name are set only after the dialog. Whether the
			' user kept the measure generic or made it typed decides which index sequence and
			' which root prefix apply.
			l_Index = MesuAgre_Get_New_Index(l_RowConfig.Generic)
			' -1 means no free index was found; the method leaves without reloading the form.
			If l_Index = -1 Then Exit Sub

			With l_RowConfig
				.Index = CShort(l_Index)
				.Position = _App_cube.Mesure_Config_GetNewPosition(.GroupName)
				If .Generic Then
					.RacineCle = _RacineMesuAgre_Generique & CStr(l_Index)
				Else
					.RacineCle = _RacineMesuAgre_Typee & CStr(l_Index)
				End If
				.SetFieldName_Mesure_Agregee()
			End With

			dt_MesuAgre.Rows.Add(l_RowConfig)

			_App_cube.MesureRow_Enregistrer(l_RowConfig, True)
			_App_cube.Refresh_Mesures_Agregees_Specifiques()

			_FormulaireModifie = True
		End If

		' Reloads even on cancel, then moves the grid back to its first row.
		Formulaire_Saisie_Charger()

		gri_MesuAgre.Select(0)
	End Sub

	''' <summary>
	''' Duplicates the selected aggregated measure: every column is copied, then Index, Position,
	''' Standard and FieldName are reset so the copy gets its own identity after the dialog.
	''' </summary>
	Private Sub MesuAgre_Action_Dupliquer()
		If gri_MesuAgre.CurrentRowIndex = -1 Then Exit Sub

		' 1 - Initialisation du Formulaire *****************************
		Dim l_Form As New frmCubeMajAvanceMesuAgre
		Dim l_RowConfig As dsMesureConfig.dtMesureRow
		Dim l_OK As Boolean = False
		Dim l_Index As Integer

		' 2 - Préparation de la saisie *********************************
		Dim l_RowOri As dsMesureConfig.dtMesureRow
		Dim dc As DataColumn
		l_RowOri = CType(dv_MesuAgre.Item(gri_MesuAgre.CurrentRowIndex).Row, dsMesureConfig.dtMesureRow)
		l_RowConfig = dt_MesuAgre.NewdtMesureRow
		For Each dc In dt_MesuAgre.Columns
			l_RowConfig.Item(dc) = l_RowOri.Item(dc)
		Next
		With l_RowConfig
			.Index = 0
			.Position = 0
			.Standard = False
			.FieldName = ""
			If l_RowOri.Standard Then
				' When the source is a standard measure, FieldCode becomes its FieldName minus the
				' first _Lg_Racine_FieldName_MesuAgreStandard characters.
				.FieldCode = l_RowOri.FieldName.Substring(_Lg_Racine_FieldName_MesuAgreStandard)
			End If
		End With

		' 3 - Affichage du Formulaire **********************************
		With l_Form
			.RowMesure = l_RowConfig
			.dt_MesuAgre = dt_MesuAgre
		End With

		l_Form.Formulaire_Configurer(_oBag, _App_cube, eModeSaisie.Creation)
		' On this path acceptance requires a non-empty LongName, while creation checks FieldCode
		' instead.
		l_OK = (l_Form.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(l_RowConfig.LongName))
		l_Form.Dispose()

		' 4 - Evénements associés à la sortie du Formulaire ************
		If l_OK Then
			l_Index = MesuAgre_Get_New_Index(l_RowConfig.Generic)
			If l_Index = -1 Then Exit Sub

			With l_RowConfig
				.Index = CShort(l_Index)
				.Position = _App_cube.Mesure_Config_GetNewPosition(.GroupName)
				If .Generic Then
					.RacineCle = _RacineMesuAgre_Generique & CStr(l_Index)
				Else
					.RacineCle = _RacineMesuAgre_Typee & CStr(l_Index)
				End If
				.SetFieldName_Mesure_Agregee()
			End With

			dt_MesuAgre.Rows.Add(l_RowConfig)

			_App_cube.MesureRow_Enregistrer(l_RowConfig, True)
			_App_cube.Refresh_Mesures_Agregees_Specifiques()

			_FormulaireModifie = True
		End If

		Formulaire_Saisie_Charger()

		gri_MesuAgre.Select(0)
	End Sub

	''' <summary>
	''' Returns the next index for non-standard aggregated measures of the requested kind: one above
	''' the highest existing index of that kind, stepping further while dt_MesuAgre already holds
	''' that key root. An empty table, or no row of that kind (MAX over no rows gives DBNull),
	''' yields 1. For example, generic indexes 1, 2 and 5 give MAX 5, so 6 is tried first.
	''' </summary>
	Private Function MesuAgre_Get_New_Index(ByVal p_Generic As Boolean) As Integer
		Dim l_NextIndex As Integer
		Dim l_RacineCle As String
		Dim l_MaxCol As Object

		If dt_MesuAgre.Rows.Count = 0 Then Return 1

		If p_Generic Then
			l_MaxCol = dt_MesuAgre.Compute("MAX(index)", "Standard=False AND Generic=True")
		Else
			l_MaxCol = dt_MesuAgre.Compute("MAX(index)", "Standard=False AND Generic=False")
		End If

		If IsDBNull(l_MaxCol) Then Return 1

		l_NextIndex = CInt(l_MaxCol)

		Do
			l_NextIndex = l_NextIndex + 1
			If p_Generic Then
				l_RacineCle = _RacineMesuAgre_Generique & CStr(l_NextIndex)
			Else
				l_RacineCle = _RacineMesuAgre_Typee & CStr(l_NextIndex)
			End If
		Loop While (l_NextIndex < Integer.MaxValue AndAlso dt_MesuAgre.ExistsRacineCle(l_RacineCle))

		' Reaching Integer.MaxValue shows an error and returns -1, and the callers then stop.
		If l_NextIndex >= Integer.MaxValue Then
			MsgBox("Internal Error - MesuAgre_Get_New_Index/Next Index = " & l_NextIndex, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "")
			l_NextIndex = -1
		End If

		Return l_NextIndex
	End Function

	''' <summary>
	''' Edits the selected row in place. Standard rows open in consultation mode and are never saved
	''' back.
	''' </summary>
	Private Sub MesuAgre_Action_Modifier()
		Dim l_Index As Integer = gri_MesuAgre.CurrentRowIndex
		If l_Index = -1 Then Exit Sub

		Dim l_Form As New frmCubeMajAvanceMesuAgre
		Dim l_RowConfig As dsMesureConfig.dtMesureRow = DirectCast(dv_MesuAgre.Item(gri_MesuAgre.CurrentRowIndex).Row, dsMesureConfig.dtMesureRow)
		Dim l_OK As Boolean = False

		With l_Form
			.RowMesure = l_RowConfig
			.dt_MesuAgre = dt_MesuAgre
		End With

		If l_RowConfig.Standard Then
			l_Form.Formulaire_Configurer(_oBag, _App_cube, eModeSaisie.Consultation)
		Else
			l_Form.Formulaire_Configurer(_oBag, _App_cube, eModeSaisie.Modification)
		End If

		l_OK = (l_Form.ShowDialog() = System.Windows.Forms.DialogResult.OK)
		l_Form.Dispose()

		' The stored entry is deleted before the row is saved again. An emptied LongName turns the
		' edit into a deletion: the row leaves dt_MesuAgre and nothing is saved.
		If l_OK AndAlso Not l_RowConfig.Standard Then
			_App_cube.MesureRow_Supprimer(l_RowConfig)
			If String.IsNullOrEmpty(l_RowConfig.LongName) Then
				dt_MesuAgre.RemovedtMesureRow(l_RowConfig)
			Else
				_App_cube.MesureRow_Enregistrer(l_RowConfig, True)
			End If

			_App_cube.Refresh_Mesures_Agregees_Specifiques()

			_FormulaireModifie = True
		End If

		Formulaire_Saisie_Charger()
		gri_MesuAgre.Select(l_Index)
	End Sub

	''' <summary>
	''' Deletion is refused for standard measures and for measures still used as an operand of a
	''' calculated measure. Otherwise the user is asked to confirm, and the row is removed from
	''' storage and from dt_MesuAgre.
	''' </summary>
	Private Sub MesuAgre_Action_Supprimer()
		If gri_MesuAgre.CurrentRowIndex = -1 Then Exit Sub

		Dim l_Msg As String
		Dim l_Titre As String = g_Local.GetText("_#1252", "Suppression d'une mesure Agrégée")
		Dim l_MesureOperande As String = ""
		Dim l_Row As dsMesureConfig.dtMesureRow = DirectCast(dv_MesuAgre.Item(gri_MesuAgre.CurrentRowIndex).Row, dsMesureConfig.dtMesureRow)

		If l_Row.Standard Then
			l_Msg = g_Local.GetText("_#1253", "Cette mesure est une mesure standard.") & vbCrLf & g_Local.GetText("_#1254", "Elle ne peut pas être supprimée.")
			MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
			Exit Sub
		End If

		l_MesureOperande = _App_cube.Mesure_Chercher_Operande(l_Row.FieldName)
		' Mesure_Chercher_Operande returns Nothing when no calculated measure uses this field.
		' Otherwise the name it returns is shown in the refusal message.
		If l_MesureOperande IsNot Nothing Then
			l_Msg = g_Local.GetText("_#1255", "Cette mesure est utilisée comme opérande de la mesure calculée '%1'.", l_MesureOperande) & vbCrLf & g_Local.GetText("_#1254", "Elle ne peut pas être supprimée.")
			MsgBox(l_Msg, MsgBoxStyle.Critical, l_Titre)
			Exit Sub
		End If

		l_Msg = g_Local.GetText("_#0986", "La mesure '%1' va être supprimée.", l_Row.FieldName) & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
		' The box offers only Yes and No, so any answer other than No goes on to delete.
		If MsgBox(l_Msg, MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, l_Titre) = MsgBoxResult.No Then Exit Sub

		_App_cube.MesureRow_Supprimer(l_Row)

		dt_MesuAgre.RemovedtMesureRow(l_Row)
		_App_cube.Refresh_Mesures_Agregees_Specifiques()

		' Only the grid is reloaded here, not the whole form as in the other actions.
		MesuAgre_Charger_Grille()
		gri_MesuAgre.Select(0)

		_FormulaireModifie = True
	End Sub
#End Region

#Region "Saisie des mesures issues de l'ERP"
	''' <summary>
	''' At most 100 ERP measures are allowed, and at that count creation does nothing. Unlike
	''' aggregated measures, the index, field name and key root are fixed before the dialog opens.
	''' </summary>
	Private Sub MesuERP_Action_Creer()
		If dt_MesuERP.Count >= 100 Then Exit Sub

		Dim l_Form As New frmCubeMajAvanceColonne
		Dim l_RowConfig As dsMesureConfig.dtMesureRow
		Dim l_OK As Boolean = False
		Dim l_Index As Integer

		l_Index = MesuERP_Get_New_Index()
		If l_Index = -1 Then Exit Sub

		l_RowConfig = dt_MesuERP.NewdtMesureRow
		With l_RowConfig
			.Index = CShort(l_Index)
			.Position = 0
			.FieldCode = ""
			.SetFieldName_Mesure_ERP()
			.LongName = ""
			.ShortName = ""
			.GroupName = "mes_div"
			.Confidentiel = False
			.id_Style = 1
			.Operat = ""
			.OperandA = ""
			.OperandB = ""
			.Expression = ""
			.Cube_Field = True
			.List_Field = True
			.Cube_DecimalDigits = -1
			.Colorization = CShort(1)
			.List_SumVisible = True
			.List_Width = 75
			.List_DecimalDigits = 0
		End With
		l_RowConfig.RacineCle = _RacineMesuERP & l_Index

		With l_Form
			.RowMesure = l_RowConfig
			.dt_MesuERP = dt_MesuERP
			.LibCol = _LibMesureERP
			.IndexCol = l_RowConfig.Index
			' TypeSaisie 2 marks an ERP measure for the column editor. In Mesure_RAZ_Colonne the
			' same value clears the basic and display keys without the value/condition pairs.
			.TypeSaisie = 2
		End With

		l_Form.Formulaire_Configurer(_oBag, _App_cube)
		l_OK = (l_Form.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(l_RowConfig.LongName))
		l_Form.Dispose()

		If l_OK Then
			' The position is taken within the group the user chose in the dialog, so it can only
			' be set after acceptance.
			l_RowConfig.Position = _App_cube.Mesure_Config_GetNewPosition(l_RowConfig.GroupName)
			dt_MesuERP.Rows.Add(l_RowConfig)
			_App_cube.MesureRow_Enregistrer(l_RowConfig, False)
			_App_cube.Refresh_Mesures_ERP()

			_FormulaireModifie = True
		End If

		Formulaire_Saisie_Charger()

		gri_MesuERP.Select(0)
	End Sub

	''' <summary>
	''' Duplicates the selected ERP measure: every column is copied, then the copy gets a new index,
	''' field name and key root. Its names are cleared, so the user must enter a new LongName for it
	''' to be accepted.
	''' </summary>
	Private Sub MesuERP_Action_Dupliquer()
		If gri_MesuERP.CurrentRowIndex = -1 Then Exit Sub
		If dt_MesuERP.Count >= 100 Then Exit Sub

		Dim l_Form As New frmCubeMajAvanceColonne
		Dim l_RowConfig As dsMesureConfig.dtMesureRow
		Dim l_OK As Boolean = False
		Dim l_Index As Integer

		Dim l_RowOri As dsMesureConfig.dtMesureRow
		Dim dc As DataColumn
		l_RowOri = CType(dv_MesuERP.Item(gri_MesuERP.CurrentRowIndex).Row, dsMesureConfig.dtMesureRow)

		l_Index = MesuERP_Get_New_Index()
		If l_Index = -1 Then Exit Sub
		l_RowConfig = dt_MesuERP.NewdtMesureRow

		For Each dc In dt_MesuERP.Columns
			l_RowConfig.Item(dc) = l_RowOri.Item(dc)
		Next
		With l_RowConfig
			.Index = CShort(l_Index)
			.Position = 0
			.SetFieldName_Mesure_ERP()
			.LongName = ""
			.ShortName = ""
		End With
		l_RowConfig.RacineCle = _RacineMesuERP & l_Index

		With l_Form
			.RowMesure = l_RowConfig
			.dt_MesuERP = dt_MesuERP
			.LibCol = _LibMesureERP
			.IndexCol = l_RowConfig.Index
			.TypeSaisie = 2
		End With

		l_Form.Formulaire_Configurer(_oBag, _App_cube)
		l_OK = (l_Form.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(l_RowConfig.LongName))
		l_Form.Dispose()

		If l_OK Then
			l_RowConfig.Position = _App_cube.Mesure_Config_GetNewPosition(l_RowConfig.GroupName)
			dt_MesuERP.Rows.Add(l_RowConfig)
			_App_cube.MesureRow_Enregistrer(l_RowConfig, False)
			_App_cube.Refresh_Mesures_ERP()

			_FormulaireModifie = True
		End If

		Formulaire_Saisie_Charger()

		gri_MesuERP.Select(0)
	End Sub

	''' <summary>
	''' Returns a free ERP index from 1 to 100. It first steps upward from the current maximum. If
	''' that passes 100 (a maximum of 100 tries 101 at once), it restarts the search from 1.
	''' </summary>
	Private Function MesuERP_Get_New_Index() As Integer
		Dim l_NextIndex As Integer
		Dim l_RacineCle As String
		Dim l_FieldName As String

		If dt_MesuERP.Rows.Count = 0 Then Return 1

		l_NextIndex = CInt(dt_MesuERP.Compute("MAX(index)", ""))
		Do
			l_NextIndex += 1
			l_RacineCle = _RacineMesuERP & CStr(l_NextIndex)
		Loop While (l_NextIndex < 101 AndAlso dt_MesuERP.ExistsRacineCle(l_RacineCle))

		' In the second scan, an index is taken as soon as either its key root or its field name
		' "mesure_erp_NNN" is missing (7 gives "mesure_erp_007"). Rows.Contains looks the name up
		' through the table's primary key.
		If l_NextIndex = 101 Then
			l_NextIndex = 0
			Do
				l_NextIndex += 1
				l_RacineCle = _RacineMesuERP & CStr(l_NextIndex)
				l_FieldName = "mesure_erp_" & l_NextIndex.ToString("000")
			Loop While (l_NextIndex < 101 AndAlso dt_MesuERP.ExistsRacineCle(l_RacineCle) AndAlso dt_MesuERP.Rows.Contains(l_FieldName))
		End If

		' A result still at 101 means every index from 1 to 100 is in use, so an error is shown
		' and -1 is returned.
		If l_NextIndex = 101 Then
			MsgBox("Internal Error - MesuERP_Get_New_Index/Next Index = " & l_NextIndex, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "")
			l_NextIndex = -1
		End If

		Return l_NextIndex
	End Function
#End Region

End Class
