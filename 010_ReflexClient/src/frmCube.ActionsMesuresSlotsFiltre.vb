' Handles the cube's context-menu actions (filter on a clicked header member, add or remove axis
' levels, zoom), prepares the selected measures' cube names before a build, turns field names into
' SQL column expressions and manages the filter slot boxes. Each menu action reads an
' sMenuCubeParam from the sender's Tag, calls the Cube_Filtrer_* or Construction_Deplacer_*
' helpers, then refreshes with Cube_MiseAJour unless DoubleEffet is set, which lets the zoom
' actions chain several steps and refresh once at the end. Filters set from a header are recorded
' in AutoFilterOld/AutoFilterNew on the category row in _dt_CatRef, so that removing the level
' later can hand them to Cube_Retirer_Filtre_Auto. The filter slots live in _tab_txt_Filtre,
' indexed 0 to _ctMaxFiltre, and are searched in three tiers: same field, then untagged, then
' empty text.
Option Explicit On

Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Controls


Partial Public Class frmCube
  Inherits System.Windows.Forms.Form

#Region "Déclarations variables"

  Private _Valeur_A As Integer
  Private _Valeur_D As Integer

#End Region

  ''' <summary>
  ''' The sender's Tag must hold an sMenuCubeParam whose Level indexes both vs_Cube.RowLevel and
  ''' _RowHeaderClic.Key. When the category has a ParentFieldName, the parent level (Level - 1) is
  ''' filtered first on its clicked code, so Level must then be at least 1. The old and new filter
  ''' strings end up on the category row, so the level-removal actions can later undo them.
  ''' </summary>
  Private Sub MenuContextuel_Action_Poser_Filtre_RowAxis(ByVal sender As Object, ByVal p_Exclure As Boolean)

    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    Dim l_Filtre_Old As String
    Dim l_Filtre_New As String
    l_Filtre_Old = ""
    l_Filtre_New = ""
    Dim cat As dsCubeConfig.dtCubeCategorieRow = CType(_dt_CatRef.Rows.Find(vs_Cube.RowLevel(op.Level).FieldName), dsCubeConfig.dtCubeCategorieRow)
    If cat IsNot Nothing AndAlso Not String.IsNullOrEmpty(cat.ParentFieldName) Then
      ' A False result from the parent filter ends the whole action before the level's own filter
      ' is set or anything is recorded.
      If Cube_Filtrer_Donnees(vs_Cube.RowLevel(op.Level - 1).FieldName, l_Filtre_Old, _RowHeaderClic.Key(op.Level - 1).Code) = False Then Return
    End If

    If Cube_Filtrer_LevelName(vs_Cube.RowLevel(op.Level).FieldName, _RowHeaderClic.Key(op.Level).Code, p_Exclure, l_Filtre_Old, l_Filtre_New) = False Then Return

    ' Only categories found in _dt_CatRef get an undo record; for any other field the filter stays
    ' but nothing will remove it automatically.
    If cat IsNot Nothing Then
      cat.AutoFilterOld = l_Filtre_Old
      cat.AutoFilterNew = l_Filtre_New
    End If
    ' An inclusion filter while line limiting is on switches limiting off and remembers which
    ' field did it in _FieldName_Decochage_LimiterLignes; an exclusion leaves the limit alone. The
    ' column version has no such step.
    If p_Exclure = False AndAlso _Win_Cube._Config_LimiterLignes Then
      _FieldName_Decochage_LimiterLignes = vs_Cube.RowLevel(op.Level).FieldName
      _Win_Cube._Config_LimiterLignes = False
    End If
    ' With DoubleEffet set the caller is left to call Cube_MiseAJour, so a chain of actions
    ' refreshes only once.
    If op.DoubleEffet = False Then Cube_MiseAJour()
  End Sub

  ''' <summary>
  ''' Thin handlers that fix the include/exclude flag for the column-axis filter.
  ''' </summary>
  Private Sub MenuContextuel_Action_Poser_Filtre_Inclure_ColumnAxis(ByVal sender As Object, ByVal e As System.EventArgs)
    MenuContextuel_Action_Poser_Filtre_ColumnAxis(sender, False)
  End Sub
  Private Sub MenuContextuel_Action_Poser_Filtre_Exclure_ColumnAxis(ByVal sender As Object, ByVal e As System.EventArgs)
    MenuContextuel_Action_Poser_Filtre_ColumnAxis(sender, True)
  End Sub
  ''' <summary>
  ''' Same steps as the row-axis version, using ColumnLevel and _ColumnHeaderClic, but without the
  ''' line-limit handling.
  ''' </summary>
  Private Sub MenuContextuel_Action_Poser_Filtre_ColumnAxis(ByVal sender As Object, ByVal p_Exclure As Boolean)

    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    Dim l_Filtre_Old As String
    Dim l_Filtre_New As String
    l_Filtre_Old = ""
    l_Filtre_New = ""
    Dim cat As dsCubeConfig.dtCubeCategorieRow = CType(_dt_CatRef.Rows.Find(vs_Cube.ColumnLevel(op.Level).FieldName), dsCubeConfig.dtCubeCategorieRow)
    If cat IsNot Nothing AndAlso Not String.IsNullOrEmpty(cat.ParentFieldName) Then
      If Cube_Filtrer_Donnees(vs_Cube.ColumnLevel(op.Level - 1).FieldName, l_Filtre_Old, _ColumnHeaderClic.Key(op.Level - 1).Code) = False Then Return
    End If

    If Cube_Filtrer_LevelName(vs_Cube.ColumnLevel(op.Level).FieldName, _ColumnHeaderClic.Key(op.Level).Code, p_Exclure, l_Filtre_Old, l_Filtre_New) = False Then Return

    If cat IsNot Nothing Then
      cat.AutoFilterOld = l_Filtre_Old
      cat.AutoFilterNew = l_Filtre_New
    End If
    If op.DoubleEffet = False Then Cube_MiseAJour()
  End Sub


  ''' <summary>
  ''' Moves CategorieA from the available list into the axis panel PanelName1, then updates the axis
  ''' preferences from Categorie0 to CategorieA.
  ''' </summary>
  Private Sub MenuContextuel_Action_Ajouter_Niveau(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    Construction_Deplacer_DispoVersAxe(op.CategorieA, op.PanelName1)
    MenuContextuel_Maj_PrefAxes(op.Categorie0, op.CategorieA)
    If op.DoubleEffet = False Then Cube_MiseAJour()
  End Sub

  ''' <summary>
  ''' The category row is looked up by Categorie1 and its auto filter is removed after the level
  ''' goes back to the available list. The stored strings are cleared only when
  ''' Cube_Retirer_Filtre_Auto returns True, so a removal that fails keeps them for a later attempt.
  ''' </summary>
  Private Sub MenuContextuel_Action_Supprimer_Niveau(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    Dim cat As dsCubeConfig.dtCubeCategorieRow = CType(_dt_CatRef.Rows.Find(op.Categorie1), dsCubeConfig.dtCubeCategorieRow)
    Construction_Deplacer_AxeVersDispo(op.Categorie1, op.PanelName1)
    If cat IsNot Nothing Then
      If (String.IsNullOrEmpty(cat.AutoFilterNew) = False AndAlso Cube_Retirer_Filtre_Auto(op.Categorie1, cat.AutoFilterOld, cat.AutoFilterNew)) Then
        cat.AutoFilterOld = ""
        cat.AutoFilterNew = ""
      End If
    End If
    If op.DoubleEffet = False Then Cube_MiseAJour()
  End Sub
  ''' <summary>
  ''' The deeper level (Categorie2, PanelName2) is moved out before Categorie1. Each of the two
  ''' categories then has its recorded auto filter removed and cleared under the same rule as a
  ''' single level.
  ''' </summary>
  Private Sub MenuContextuel_Action_Supprimer_2_SousNiveaux(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    Construction_Deplacer_AxeVersDispo(op.Categorie2, op.PanelName2)
    Construction_Deplacer_AxeVersDispo(op.Categorie1, op.PanelName1)

    Dim cat As dsCubeConfig.dtCubeCategorieRow = CType(_dt_CatRef.Rows.Find(op.Categorie1), dsCubeConfig.dtCubeCategorieRow)
    If cat IsNot Nothing Then
      If (String.IsNullOrEmpty(cat.AutoFilterNew) = False AndAlso Cube_Retirer_Filtre_Auto(op.Categorie1, cat.AutoFilterOld, cat.AutoFilterNew)) Then
        cat.AutoFilterOld = ""
        cat.AutoFilterNew = ""
      End If
    End If
    cat = CType(_dt_CatRef.Rows.Find(op.Categorie2), dsCubeConfig.dtCubeCategorieRow)
    If cat IsNot Nothing Then
      If (String.IsNullOrEmpty(cat.AutoFilterNew) = False AndAlso Cube_Retirer_Filtre_Auto(op.Categorie2, cat.AutoFilterOld, cat.AutoFilterNew)) Then
        cat.AutoFilterOld = ""
        cat.AutoFilterNew = ""
      End If
    End If
    If op.DoubleEffet = False Then Cube_MiseAJour()
  End Sub


  ''' <summary>
  ''' A zoom first clears existing sublevels (both when Categorie2 is set, else Categorie1 if set),
  ''' then filters on the clicked member, then adds CategorieA. The sub-actions refresh on their own
  ''' unless op.DoubleEffet is set. The final Cube_MiseAJour runs in every case.
  ''' </summary>
  Private Sub MenuContextuel_Action_Ajouter_Zoom(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    If String.IsNullOrEmpty(op.Categorie2) = False Then
      MenuContextuel_Action_Supprimer_2_SousNiveaux(sender, e)
    Else
      If String.IsNullOrEmpty(op.Categorie1) = False Then
        MenuContextuel_Action_Supprimer_Niveau(sender, e)
      End If
    End If

    ' The clicked header's axis is chosen from the source panel's name: a name starting with
    ' "pan_R" means the row axis, anything else the column axis.
    If op.PanelName0.StartsWith("pan_R") Then
      MenuContextuel_Action_Poser_Filtre_RowAxis(sender, False)
    Else
      MenuContextuel_Action_Poser_Filtre_ColumnAxis(sender, False)
    End If
    MenuContextuel_Action_Ajouter_Niveau(sender, e)

    ' The zoom flag is set only for a panel already present in _Flag_Zoom_pose; no new key is
    ' added.
    If _Flag_Zoom_pose.ContainsKey(op.PanelName1) Then _Flag_Zoom_pose(op.PanelName1) = True
    Cube_MiseAJour()

  End Sub
  ''' <summary>
  ''' Removes the zoom level, then calls MenuContextuel_Action_Retirer_Filtre_Auto with the same
  ''' sender, and refreshes unconditionally.
  ''' </summary>
  Private Sub MenuContextuel_Action_Supprimer_Zoom(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    MenuContextuel_Action_Supprimer_Niveau(sender, e)
    MenuContextuel_Action_Retirer_Filtre_Auto(sender, e)
    Cube_MiseAJour()
  End Sub
  Private Sub MenuContextuel_Action_Supprimer_Zoom_2_SousNiveaux(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim op As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
    MenuContextuel_Action_Supprimer_2_SousNiveaux(sender, e)
    MenuContextuel_Action_Retirer_Filtre_Auto(sender, e)
    Cube_MiseAJour()
  End Sub

  ''' <summary>
  ''' Both passes share l_Cpt, which starts at -1, so the first name given is "mes00" and names are
  ''' unique across operands and selected measures. Example: the view holds C (Operat set, OperandA
  ''' "X", OperandB "Y") and X. Y, found only in the reference table, gets "mes00" in
  ''' _ListeOperandes. X is skipped there because it is in _dt_MesureSelect. Pass two then names C
  ''' "mes01" and X "mes02", provided both are in _dt_MesureRef. PadLeft only pads, so a 101st name
  ''' is "mes100".
  ''' </summary>
  Private Sub Mesure_Preparer_Datasets_Avant_Build()
    '+ renseigne le nom cube de chaque mesure sélectionnée
    '+ dictionnaire des opérandes
    Dim i As Integer

    Dim l_MesureSelectRow As dsCubeConfig.dtCubeMesureRow
    Dim l_MesureRefRow As dsCubeConfig.dtCubeMesureRow
    Dim l_Cpt As Integer = -1

    _ListeOperandes = New Dictionary(Of String, String)

    ' Operands are named first, so measures used only inside calculations get the lowest numbers.
    For i = 0 To _dv_MesureSelect.Count - 1 Step 1
      l_MesureSelectRow = CType(_dv_MesureSelect(i).Row, dsCubeConfig.dtCubeMesureRow)
      If l_MesureSelectRow.Operat.Length > 0 Then
        If l_MesureSelectRow.OperandA.Length > 0 Then Mesure_Preparer_Operande(l_MesureSelectRow.OperandA, l_Cpt)
        If l_MesureSelectRow.OperandB.Length > 0 Then Mesure_Preparer_Operande(l_MesureSelectRow.OperandB, l_Cpt)
      End If
    Next

    For i = 0 To _dv_MesureSelect.Count - 1 Step 1
      l_MesureSelectRow = CType(_dv_MesureSelect(i).Row, dsCubeConfig.dtCubeMesureRow)

      ' on recopie les propriétés de la table de référence
      l_MesureRefRow = CType(_dt_MesureRef.Rows.Find(l_MesureSelectRow.FieldName), dsCubeConfig.dtCubeMesureRow)
      ' A selected measure missing from _dt_MesureRef gets no cube name, and the counter does not
      ' move.
      If l_MesureRefRow IsNot Nothing Then
        '+ calcul du cube name
        l_Cpt += 1
        l_MesureSelectRow.CubeName = "mes" & l_Cpt.ToString.PadLeft(2, "0"c)

        '+ recopie de champs
        l_MesureSelectRow.Repart_N = l_MesureRefRow.Repart_N
        l_MesureSelectRow.Repart_N1 = l_MesureRefRow.Repart_N1
        l_MesureSelectRow.Repart_N2 = l_MesureRefRow.Repart_N2
        l_MesureSelectRow.Prog_N_N1 = l_MesureRefRow.Prog_N_N1
        l_MesureSelectRow.Prog_N_N1_pourcent = l_MesureRefRow.Prog_N_N1_pourcent
        l_MesureSelectRow.Prog_N_N2 = l_MesureRefRow.Prog_N_N2
        l_MesureSelectRow.Prog_N_N2_pourcent = l_MesureRefRow.Prog_N_N2_pourcent
        l_MesureSelectRow.Prog_N1_N2 = l_MesureRefRow.Prog_N1_N2
        l_MesureSelectRow.Prog_N1_N2_pourcent = l_MesureRefRow.Prog_N1_N2_pourcent
        l_MesureSelectRow.Cumul_N = l_MesureRefRow.Cumul_N
        l_MesureSelectRow.Cumul_N1 = l_MesureRefRow.Cumul_N1
        l_MesureSelectRow.Cumul_N2 = l_MesureRefRow.Cumul_N2
        l_MesureSelectRow.RepartCumul_N = l_MesureRefRow.RepartCumul_N
        l_MesureSelectRow.RepartCumul_N1 = l_MesureRefRow.RepartCumul_N1
        l_MesureSelectRow.RepartCumul_N2 = l_MesureRefRow.RepartCumul_N2
      End If
    Next

    ' On annule les modifs pour ne pas que le DS soit orienté "MODIFIE", sinon la procédure de sauvegarde se croit obligée d'enregistrer ces tables qui sont de toutes façons volatiles.
    _dt_MesureSelect.AcceptChanges()

  End Sub
  ''' <summary>
  ''' The counter is ByRef and advances only when a new name is handed out. An operand already
  ''' selected, already in the dictionary or unknown to _dt_MesureRef is skipped, so an operand
  ''' shared by two calculated measures is named once.
  ''' </summary>
  Private Sub Mesure_Preparer_Operande(ByVal p_Operande As String, ByRef p_Cpt As Integer)
    'on vérifie différentes sources :
    '- déjà affectée
    '- déjà dans le dictionnaire
    Dim l_CubeName As String

    Dim l_MesureSelectRow As dsCubeConfig.dtCubeMesureRow = CType(_dt_MesureSelect.Rows.Find(p_Operande), dsCubeConfig.dtCubeMesureRow)
    If l_MesureSelectRow Is Nothing AndAlso _
      _ListeOperandes.ContainsKey(p_Operande) = False Then
      Dim l_MesureRefRow As dsCubeConfig.dtCubeMesureRow = CType(_dt_MesureRef.Rows.Find(p_Operande), dsCubeConfig.dtCubeMesureRow)
      If l_MesureRefRow IsNot Nothing Then
        '+ calcul du cube name
        p_Cpt += 1
        l_CubeName = "mes" & p_Cpt.ToString.PadLeft(2, "0"c)
        _ListeOperandes.Add(p_Operande, l_CubeName)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Looks only in _dt_MesureSelect. A field that exists only as an operand in _ListeOperandes
  ''' therefore also yields "mes??".
  ''' </summary>
  Private Function Mesure_FieldName_2_CubeName(ByVal p_FieldName As String) As String
    Dim drm As dsCubeConfig.dtCubeMesureRow = _dt_MesureSelect.FindByFieldName(p_FieldName)
    If drm Is Nothing Then Return "mes??"
    Return drm.CubeName
  End Function

  ''' <summary>
  ''' Returns True as soon as one selected measure has a non-empty Operat; an empty view gives
  ''' False.
  ''' </summary>
  Private Function Mesure_Existe_Mesure_Calculee() As Boolean
    For i As Integer = 0 To _dv_MesureSelect.Count - 1 Step 1
      Dim drm As dsCubeConfig.dtCubeMesureRow = CType(_dv_MesureSelect(i).Row, dsCubeConfig.dtCubeMesureRow)
      If drm.Operat <> "" Then Return True
    Next
    Return False

  End Function

#Region "Construction requete reflex avant envoi à Wisebase"

  ''' <summary>
  ''' A category field is looked up first. Failing that, a temporal axis is tried, prefixed with its
  ''' JoinAlias or "cub". When neither exists the result is "". For categories the fixed field-name
  ''' patterns below win over SQLSelect and CodColumn.
  ''' </summary>
  Private Function Selection_Get_ColumnName_From_FieldName(ByVal p_FieldName As String) As String

    '+ Recherche d'un nom joint obligatoire
    '+ Contrôle si l'alias de jointure est vide pour éviter le warning dans le message box. (réponse au bug du 02/01/2013)
    Dim drc As dsCubeConfig.dtCubeCategorieRow = _dt_CatRef.FindByFieldName(p_FieldName)

    If drc Is Nothing Then
      Dim drt As dsCubeConfig.dtCubeAxeTemporelRow = _dt_AxeTemporel.FindByFieldName(p_FieldName)
      If drt Is Nothing Then Return ""
      If String.IsNullOrEmpty(drt.JoinAlias) Then Return "cub." & p_FieldName Else Return drt.JoinAlias & "." & p_FieldName
    End If

    Dim l_Join As String
    If String.IsNullOrEmpty(drc.JoinAlias) Then
      l_Join = "cub"
    Else
      l_Join = drc.JoinAlias
    End If

    Dim l_ColName As String
    If String.IsNullOrEmpty(drc.CodColumn) Then
      l_ColName = p_FieldName
    Else
      l_ColName = drc.CodColumn
    End If

    ' These two use DisplayAlias, not the join alias, as the table prefix.
    If p_FieldName.ToLower.Contains("code_departement") Then Return drc.DisplayAlias & ".code_departement"
    If p_FieldName.ToLower.Contains("code_region") Then Return drc.DisplayAlias & ".code_region"

    ' "cod_naf_division" must be tested before "cod_naf", since the longer name also contains the
    ' shorter one.
    If p_FieldName.ToLower.Contains("cod_naf_division") Then Return "t18.cod_naf_division"
    If p_FieldName.ToLower.Contains("cod_naf") Then Return "t18.cod_naf"
    If p_FieldName.ToLower.Contains("id_groupe") Then Return "t1.id_groupe"
    ' The suffix after the last underscore picks the table alias, e.g. "id_produit_serv_3" gives
    ' "mp3.id_produit_serv". The match ignores case, but the suffix comes from the name as given.
    If p_FieldName.ToLower.Contains("id_produit_serv_") Then
      Return "mp" & p_FieldName.Substring(p_FieldName.LastIndexOf("_") + 1) & ".id_produit_serv"
    End If
    If p_FieldName.ToLower.Contains("id_niv_interet_") Then
      Return "mp" & p_FieldName.Substring(p_FieldName.LastIndexOf("_") + 1) & ".id_niv_interet"
    End If

    ' When SQLSelect mentions FLOOR, its text is not used; FLOOR is applied to join alias and
    ' column instead. Any other non-empty SQLSelect is returned wrapped in parentheses.
    If String.IsNullOrEmpty(drc.SQLSelect) = False AndAlso drc.SQLSelect.ToUpper.Contains("FLOOR") Then Return "FLOOR(" & l_Join & "." & l_ColName & ")"
    If String.IsNullOrEmpty(drc.SQLSelect) = False Then Return "(" & drc.SQLSelect & ")"

    Return l_Join & "." & l_ColName

  End Function

  ''' <summary>
  ''' Six or more ';'-separated values (upper bound above 4) collapse into the localized
  ''' multiple-selection label. Five or fewer come back trimmed and rejoined, e.g. "a ; b" gives
  ''' "a;b", and an empty code stays "".
  ''' </summary>
  Private Function Selection_Detecter_Choix_Multiple(ByVal p_Code As String) As String

    Dim tab As String() = p_Code.Split(";"c)
    Dim tabUB As Integer = tab.GetUpperBound(0)

    If (tabUB > 4) Then Return "..." & [Global].g_Local.GetText("_#0629", "Sélection multiple") & "..."

    For cpt As Integer = 0 To tab.GetUpperBound(0) Step 1
      tab(cpt) = tab(cpt).Trim
    Next

    Return String.Join(";", tab)
  End Function

  ''' <summary>
  ''' Tests, without changing any slot, the same three tiers as Selection_Remplir_Slot_Filtre: a
  ''' slot already tagged with the field, any untagged slot, or any slot with empty text. It returns
  ''' False only when every slot is tagged with another field and has text. Unlike the filling
  ''' routine, it always scans from slot 0.
  ''' </summary>
  Private Function Selection_Chercher_Slot_Filtre(ByVal p_FieldName As String) As Boolean
    Selection_Chercher_Slot_Filtre = False
    For cpt As Integer = 0 To _ctMaxFiltre Step 1
      If String.IsNullOrEmpty(CStr(_tab_txt_Filtre(cpt).Tag)) = False AndAlso _tab_txt_Filtre(cpt).Tag.ToString = p_FieldName Then Return True
    Next
    For cpt As Integer = 0 To _ctMaxFiltre Step 1
      If String.IsNullOrEmpty(CStr(_tab_txt_Filtre(cpt).Tag)) Then Return True
    Next
    For cpt As Integer = _ctMaxFiltre To 0 Step -1
      If String.IsNullOrEmpty(_tab_txt_Filtre(cpt).BoxText) Then Return True
    Next
  End Function

  ''' <summary>
  ''' Overload that recycles an existing slot for the field and discards the previous filter text.
  ''' </summary>
  Public Function Selection_Remplir_Slot_Filtre(ByVal p_FieldName As String, _
                                                ByVal p_New_Filter As String) As Boolean
    Dim oldFilter As String = ""
    Return Selection_Remplir_Slot_Filtre(p_FieldName, oldFilter, p_New_Filter, True)
  End Function
  ''' <summary>
  ''' Overload with a caller-chosen recycling flag; the previous filter text is discarded.
  ''' </summary>
  Public Function Selection_Remplir_Slot_Filtre(ByVal p_FieldName As String, _
                                                ByVal p_New_Filter As String, _
                                                ByVal p_Recycler As Boolean) As Boolean
    Dim oldFilter As String = ""
    Return Selection_Remplir_Slot_Filtre(p_FieldName, oldFilter, p_New_Filter, p_Recycler)
  End Function
  ''' <summary>
  ''' An empty field name returns True and touches nothing. When opened from a company record, slot
  ''' 0 is skipped in every tier. With p_Recycler, a slot already tagged with the field gets the new
  ''' value through Selection_Remplir_FilterTextBox_Valeur, and its previous text comes back in
  ''' p_Old_Filter. Otherwise the first untagged slot is configured. Failing that, the last slot
  ''' with empty text is taken over by the field. False means no slot could be used.
  ''' </summary>
  Public Function Selection_Remplir_Slot_Filtre(ByVal p_FieldName As String, _
                                                ByRef p_Old_Filter As String, _
                                                ByVal p_New_Filter As String, _
                                                ByVal p_Recycler As Boolean) As Boolean
    Selection_Remplir_Slot_Filtre = False
    p_Old_Filter = ""
    If String.IsNullOrEmpty(p_FieldName) Then Return True

    Dim indexDepart As Integer
    indexDepart = CInt(IIf(_Contexte_AppelDepuisFicheSociete, 1, 0))

    If p_Recycler Then
      For cpt As Integer = indexDepart To _ctMaxFiltre Step 1
        '+ on vérifie si cet axe est déjà filtré, et donc qu'on ne peut pas l'utiliser
        If String.IsNullOrEmpty(CStr(_tab_txt_Filtre(cpt).Tag)) = False AndAlso _tab_txt_Filtre(cpt).Tag.ToString = p_FieldName Then
          p_Old_Filter = _tab_txt_Filtre(cpt).BoxText
          Selection_Remplir_FilterTextBox_Valeur(cpt, p_New_Filter)
          Selection_Remplir_Slot_Filtre = True
          ' The loop stops only for a non-empty filter. An empty filter reaches every slot tagged
          ' with the field, and p_Old_Filter ends as the last such slot's text.
          If p_New_Filter.Length > 0 Then Exit For
        End If
      Next
    End If
    If Selection_Remplir_Slot_Filtre = False Then
      For cpt As Integer = indexDepart To _ctMaxFiltre Step 1
        If String.IsNullOrEmpty(CStr(_tab_txt_Filtre(cpt).Tag)) Then
          Selection_Remplir_FilterTextBox(cpt, p_FieldName, p_New_Filter)
          Selection_Remplir_Slot_Filtre = True
          Exit For
        End If
      Next
    End If
    If Selection_Remplir_Slot_Filtre = False Then
      For cpt As Integer = _ctMaxFiltre To indexDepart Step -1
        If String.IsNullOrEmpty(_tab_txt_Filtre(cpt).BoxText) Then
          Selection_Remplir_FilterTextBox(cpt, p_FieldName, p_New_Filter)
          Selection_Remplir_Slot_Filtre = True
          Exit For
        End If
      Next
    End If
  End Function
  ''' <summary>
  ''' The field is looked up first as a category, then as a temporal axis. A field that is neither
  ''' leaves the slot as it was, and the warning appears only when a filter value was supplied.
  ''' </summary>
  Public Sub Selection_Remplir_FilterTextBox(ByVal p_Index As Integer, ByVal p_FieldName As String, ByVal p_New_Filter As String)

    Dim drc As dsCubeConfig.dtCubeCategorieRow
    Dim drt As dsCubeConfig.dtCubeAxeTemporelRow
    Dim result As Boolean = False

    drc = CType(_dt_CatRef.Rows.Find(p_FieldName), dsCubeConfig.dtCubeCategorieRow)
    If drc IsNot Nothing Then
      result = True
      With _tab_txt_Filtre(p_Index)
        .Tag = p_FieldName
        .ColumnType = eFilterTextBoxColumnType.RefUsualField
        .LabelText = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_FieldName)
        .BoxText = ""
        .SQLDateFormat = ""
        .LbtnVisible = True
        .RbtnVisible = False
        ' Boolean categories become bit slots, fields whose name starts with "id" become lookups,
        ' and all others are usual fields.
        If drc.ColumnType = eCubeCatStyle.Category_Boolean Then
          .ColumnType = eFilterTextBoxColumnType.RefUsualBit
        Else
          If drc.FieldName.StartsWith("id") Then
            .ColumnType = eFilterTextBoxColumnType.RefLookup
          Else
            .ColumnType = eFilterTextBoxColumnType.RefUsualField
          End If
        End If
        ' The right button is hidden only for a non-boolean category without a DisplayTable.
        .RbtnVisible = Not (String.IsNullOrEmpty(drc.DisplayTable) AndAlso drc.ColumnType <> eCubeCatStyle.Category_Boolean)
        ' Slot 0 shows the company field when opened from a company record, so its left button is
        ' hidden there and the field cannot be changed.
        If (_Contexte_AppelDepuisFicheSociete AndAlso ([p_FieldName] = "cod_societe" Or [p_FieldName] = "id_societe")) And (p_Index = 0) Then
          .LbtnVisible = False
        End If
        ' This must run after ColumnType is final, because the value conversion depends on it.
        ' BoxText was cleared above, so an exclusion starts a fresh "<>" entry.
        Selection_Remplir_FilterTextBox_Valeur(p_Index, p_New_Filter)
      End With
    End If

    If result = False Then
      drt = CType(_dt_AxeTemporel.Rows.Find(p_FieldName), dsCubeConfig.dtCubeAxeTemporelRow)
      If drt IsNot Nothing Then
        result = True
        With _tab_txt_Filtre(p_Index)
          .Tag = p_FieldName
          .ColumnType = eFilterTextBoxColumnType.RefTemporal
          .LabelText = drt.DisplayName
          .BoxText = ""
          .SQLDateFormat = ""
          .LbtnVisible = True
          .RbtnVisible = True
          Selection_Remplir_FilterTextBox_Valeur(p_Index, p_New_Filter)
        End With
      End If
    End If

    If result = False AndAlso p_New_Filter.Length > 0 Then
      MsgBox([Global].g_Local.GetText("_#0810", "L'axe '%1'%/n'est pas défini sur votre poste.%/Un filtre de sélection sur cet axe a été ignoré.", _
             _App_Cube.Get_Libelle_Categorie_MonoLigne(p_FieldName)), MsgBoxStyle.Exclamation, _
             [Global].g_Local.GetText("_#0143", "Ouverture d'un cube"))
    End If


  End Sub
  ''' <summary>
  ''' A leading "&lt;&gt;" marks an exclusion and is removed before conversion. Bit slots turn
  ''' "0"/"1" into the localized NON/OUI. Lookup slots keep only the leading number through Val, so
  ''' "12abc" gives "12" and "abc" gives "0".
  ''' </summary>
  Private Sub Selection_Remplir_FilterTextBox_Valeur(ByVal p_Index As Integer, ByVal p_New_Filter As String)
    Dim l_Filter As String
    Dim l_Exclure As Boolean
    With _tab_txt_Filtre(p_Index)
      If p_New_Filter.StartsWith("<>") Then
        l_Filter = p_New_Filter.Substring(2)
        l_Exclure = True
      Else
        l_Filter = p_New_Filter
        l_Exclure = False
      End If

      If l_Filter.Trim.Length > 0 Then
        If .ColumnType = eFilterTextBoxColumnType.RefUsualBit Then
          If l_Filter = "0" Then
            l_Filter = [Global].g_Local.GetText("_#0946", "NON")
          ElseIf l_Filter = "1" Then
            l_Filter = [Global].g_Local.GetText("_#0819", "OUI")
          End If
        ElseIf .ColumnType = eFilterTextBoxColumnType.RefLookup Then
          l_Filter = CStr(Val(l_Filter))
        End If
      End If
      ' An exclusion is added to existing text, except in bit slots, where it replaces it. "<>" is
      ' written only before the first excluded value: "a" then exclusion "b" gives "a;<>b", and a
      ' further exclusion "c" gives "a;<>b;c". An inclusion always overwrites the text.
      If l_Exclure = True Then
        If .BoxText.Length > 0 Then
          If .ColumnType = eFilterTextBoxColumnType.RefUsualBit Then
            .BoxText = "<>" & l_Filter
          Else
            .BoxText += ";"
            If .BoxText.Contains("<>") Then
              .BoxText += l_Filter
            Else
              .BoxText += "<>" & l_Filter
            End If
          End If
        Else
          .BoxText = "<>" & l_Filter
        End If
      Else
        .BoxText = l_Filter
      End If
    End With
  End Sub

  ''' <summary>
  ''' Does nothing (apart from disposing the picker) until the form is loaded. Validate commits any
  ''' typed text before the picker opens. The dialog is placed at the screen position of the box
  ''' part of the control, shifted right by Width minus BoxWidth. "?" clears the slot; any other
  ''' choice puts that field in the same slot with no value. The panel is re-laid out and a
  ''' recalculation requested whatever the dialog result.
  ''' </summary>
  Private Sub Selection_Ouvrir_Picker_Categorie_Filtre(ByVal p_Index As Integer)

    Dim lefp As New frmPickerTreeView

    If _FormulaireCharge = False Then lefp.Dispose() : Exit Sub

    _tab_txt_Filtre(p_Index).Validate()

    With lefp
      ._Contexte = 0
      ._dt_Cat = _dt_CatRef
      ._dt_Cat_Groupe = _dt_CatGroupe
      ._dt_AxeTemporel = _dt_AxeTemporel


      Dim rectLoc As Rectangle = _tab_txt_Filtre(p_Index).RectangleToScreen(_tab_txt_Filtre(p_Index).ClientRectangle)
      rectLoc.X += _tab_txt_Filtre(p_Index).Width - _tab_txt_Filtre(p_Index).BoxWidth
      .Location = rectLoc.Location

      .Formulaire_Configurer()

      If .ShowDialog() = DialogResult.OK Then
        If ._Code_Choisi = "?" Then
          Construction_RAZ_Filtre_Categorie(_tab_txt_Filtre(p_Index))
          ' On demande un rafraîchissement du cube pour tenir compte de la levée du filtre
          Me.Select(True, True)
        Else
          Selection_Remplir_FilterTextBox(p_Index, ._Code_Choisi, "")
          _tab_txt_Filtre(p_Index).Select()
        End If
      End If
      .Dispose()
    End With

    Construction_Agencer_Pan_Selection()
    Formulaire_Demande_Recalcul()

  End Sub

#End Region


End Class
