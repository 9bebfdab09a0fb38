' Builds the entries of the cube's context menu cms_Cube: items that add a level under a category,
' break down a clicked row or column header element by another category, remove sub-levels or
' zooms, cancel active filters, choose how a level's titles are displayed, copy a cell or open the
' measures window. The Open_ methods work out which panels (pan_R0–R2, pan_C0–C2) and categories
' are involved, using the clicked axis level and the number of levels on that axis. They pass
' these to MenuContextuel_Items_ builders, which create the items and attach their actions.
' Candidate categories come from the zoom view _dv_Zoom and the available-category table
' _dt_CatDispo, and a candidate is kept only if MenuContextuel_Open_Controler_Compatibilite
' accepts it on the target panel. That check rewrites the shared _Categorie_pan_* fields, and each
' section is appended to cms_Cube in the order it is called.
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports System.Data.SqlClient
Imports System.Data
Imports CalreVo.Kernel


Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region "Constructeur du menu"

    ''' <summary>
    ''' Adds up to three direct "add level" items for the children configured under p_categorie in
    ''' the zoom view. It then adds an "Ajouter le niveau..." submenu listing every zoomable
    ''' available category that fits on p_PanelName, sorted by label.
    ''' </summary>
    Private Sub MenuContextuel_Open_Ajout_Niveaux( _
        ByVal p_PanelName As String, _
        ByVal p_categorie As String)

        Dim i As Int32 = 0
        ' x counts the direct items added, starting from -1, so reaching 2 means three items have
        ' been added.
        Dim x As Int32 = -1

        ' Adding "-" to a ToolStrip item collection creates a separator; it is skipped while the
        ' menu is empty so the menu never opens with a line.
        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If
        ' The filter restricts the shared _dv_Zoom to rows whose CatParent equals p_categorie, and
        ' it stays set on the view after the method returns.
        _dv_Zoom.RowFilter = "CatParent = '" & p_categorie & "'"

        For Each objRowv As DataRowView In _dv_Zoom
            Dim objRow As dsCubeConfig.dtCubeZoomRow = objRowv.Row
            ' A child that is not in _dt_CatDispo (looked up by primary key) is skipped and does
            ' not count toward the limit.
            If _dt_CatDispo.Rows.Contains(objRow.CatEnfant) = False Then
                Continue For
            End If
            ' Only compatible children count toward the limit; with five children where the second
            ' is incompatible, the first, third and fourth become items and the loop stops.
            If MenuContextuel_Open_Controler_Compatibilite(p_PanelName, objRow.CatEnfant) = True Then
                MenuContextuel_Items_Ajout_1_Niveau(p_PanelName, p_categorie, objRow.CatEnfant)
                x = x + 1
                If x = 2 Then
                    Exit For
                End If
            End If
        Next

        Dim NiveauxAjouter As ToolStripMenuItem = cms_Cube.Items.Add(g_Local.GetText("_#0656", "Ajouter le niveau..."), Nothing)
        Dim sltLib As New SortedList(Of String, String)
        ' Unlike the direct items, this list is not limited to children of p_categorie; every
        ' available row flagged IsZoomable is a candidate.
        For Each objrow As dsCubeConfig.dtCubeCategorieRow In _dt_CatDispo.Rows
            If objrow.IsZoomable = True Then
                If MenuContextuel_Open_Controler_Compatibilite(p_PanelName, objrow.FieldName) Then
                    Dim llib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(objrow.FieldName)
                    ' Two categories with the same single-line label would clash as SortedList
                    ' keys, so the second gets its field name appended, e.g. "Label" and "Label
                    ' [FieldB]".
                    If sltLib.ContainsKey(llib) Then
                        llib &= " [" & objrow.FieldName & "]"
                    End If
                    sltLib.Add(llib, objrow.FieldName)
                End If
            End If
        Next
        ' SortedList enumerates in key order, so the submenu is alphabetical by shown label; the
        ' key becomes the item text and the value is the field name passed on.
        For Each objKP As KeyValuePair(Of String, String) In sltLib
            MenuContextuel_Items_Ajout_1_Niveau(NiveauxAjouter.DropDownItems, p_PanelName, p_categorie, objKP.Value, objKP.Key)
        Next
    End Sub

    ''' <summary>
    ''' Prepares the breakdown menu for a clicked row header at p_Level. The category at that level
    ''' becomes Categorie0 and the clicked element's text becomes the label, falling back to its
    ''' code when the text is empty. The target panels are then chosen from the level and the number
    ''' of row levels.
    ''' </summary>
    Private Sub MenuContextuel_Open_Ajout_Zoom_RowAxis(ByVal p_Level As Int32)
        Dim lElement As String
        Dim lParam As sMenuCubeParam
        lParam = New sMenuCubeParam
        lParam.Level = p_Level
        lParam.Categorie0 = vs_Cube.RowLevel(p_Level).FieldName
        Dim dtRef As dsCubeConfig.dtCubeCategorieRow = _dt_CatRef.Rows.Find(lParam.Categorie0)
        ' Nothing is added when the level's category is not found in _dt_CatRef.
        If dtRef IsNot Nothing Then
            lElement = _RowHeaderClic.Key(p_Level).Text
            If String.IsNullOrEmpty(lElement) = True Then
                lElement = _RowHeaderClic.Key(p_Level).Code
            End If
            Select Case p_Level
                ' Level 0: the breakdown goes into pan_R1, and the categories currently at row
                ' levels 1 and 2 travel along in Categorie1 and Categorie2 with pan_R2.
                Case 0
                    lParam.PanelName0 = "pan_R0"
                    lParam.PanelName1 = "pan_R1"
                    lParam.Categorie1 = vs_Cube.RowLevel(1).FieldName
                    lParam.PanelName2 = "pan_R2"
                    lParam.Categorie2 = vs_Cube.RowLevel(2).FieldName
                    MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                ' Level 1: with two row levels the pair is pan_R0/pan_R1, and with three it shifts
                ' to pan_R1/pan_R2. Categorie1 reads row level 2 in both cases; with any other
                ' count the panel names keep their defaults and the menu is still built.
                Case 1
                    If vs_Cube.RowAxis.NbLevels = 2 Then
                        lParam.PanelName0 = "pan_R0"
                        lParam.PanelName1 = "pan_R1"
                        lParam.Categorie1 = vs_Cube.RowLevel(2).FieldName
                    ElseIf vs_Cube.RowAxis.NbLevels = 3 Then
                        lParam.PanelName0 = "pan_R1"
                        lParam.PanelName1 = "pan_R2"
                        lParam.Categorie1 = vs_Cube.RowLevel(2).FieldName
                    End If
                    MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                ' Level 2 and above: items are built only when the axis has one or two row levels;
                ' otherwise nothing is added.
                Case Else
                    If vs_Cube.RowAxis.NbLevels = 1 Then
                        lParam.PanelName0 = "pan_R0"
                        lParam.PanelName1 = "pan_R1"
                        MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                    ElseIf vs_Cube.RowAxis.NbLevels = 2 Then
                        lParam.PanelName0 = "pan_R1"
                        lParam.PanelName1 = "pan_R2"
                        MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Column-axis counterpart of the row method, using the same level-to-panel mapping with pan_C
    ''' panels, ColumnLevel and ColumnAxis.
    ''' </summary>
    Private Sub MenuContextuel_Open_Ajout_Zoom_ColumnAxis(ByVal p_Level As Int32)
        Dim lElement As String
        Dim lParam As sMenuCubeParam
        lParam = New sMenuCubeParam
        lParam.Level = p_Level
        lParam.Categorie0 = vs_Cube.ColumnLevel(p_Level).FieldName
        Dim dtRef As dsCubeConfig.dtCubeCategorieRow = _dt_CatRef.Rows.Find(lParam.Categorie0)
        If dtRef IsNot Nothing Then
            lElement = _ColumnHeaderClic.Key(p_Level).Text
            If String.IsNullOrEmpty(lElement) = True Then
                lElement = _ColumnHeaderClic.Key(p_Level).Code
            End If
            Select Case p_Level
                Case 0
                    lParam.PanelName0 = "pan_C0"
                    lParam.PanelName1 = "pan_C1"
                    lParam.Categorie1 = vs_Cube.ColumnLevel(1).FieldName
                    lParam.PanelName2 = "pan_C2"
                    lParam.Categorie2 = vs_Cube.ColumnLevel(2).FieldName
                    MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                Case 1
                    If vs_Cube.ColumnAxis.NbLevels = 2 Then
                        lParam.PanelName0 = "pan_C0"
                        lParam.PanelName1 = "pan_C1"
                        lParam.Categorie1 = vs_Cube.ColumnLevel(2).FieldName
                    ElseIf vs_Cube.ColumnAxis.NbLevels = 3 Then
                        lParam.PanelName0 = "pan_C1"
                        lParam.PanelName1 = "pan_C2"
                        lParam.Categorie1 = vs_Cube.ColumnLevel(2).FieldName
                    End If
                    MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                Case Else
                    If vs_Cube.ColumnAxis.NbLevels = 1 Then
                        lParam.PanelName0 = "pan_C0"
                        lParam.PanelName1 = "pan_C1"
                        MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                    ElseIf vs_Cube.ColumnAxis.NbLevels = 2 Then
                        lParam.PanelName0 = "pan_C1"
                        lParam.PanelName1 = "pan_C2"
                        MenuContextuel_Open_Ajout_Zooms(lParam, lElement)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Adds breakdown items for element p_Element of category Categorie0: up to three direct items
    ''' for the configured children of Categorie0, then a "Décomposer ... par..." submenu listing
    ''' every zoomable available category that fits in PanelName1.
    ''' </summary>
    Private Sub MenuContextuel_Open_Ajout_Zooms(ByVal p_Param As sMenuCubeParam, ByVal p_Element As String)

        Dim i As Int32 = 0
        Dim x As Int32 = -1

        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If
        ' The same shared view filter as in the level menu, keyed on Categorie0 instead of a
        ' panel's category.
        _dv_Zoom.RowFilter = "CatParent = '" & p_Param.Categorie0 & "'"

        For Each objRowv As DataRowView In _dv_Zoom
            Dim objRow As dsCubeConfig.dtCubeZoomRow = objRowv.Row
            If _dt_CatDispo.Rows.Contains(objRow.CatEnfant) = False Then
                Continue For
            End If
            ' Compatibility is tested against PanelName1, the panel that would receive the
            ' breakdown category.
            If MenuContextuel_Open_Controler_Compatibilite(p_Param.PanelName1, objRow.CatEnfant) Then
                ' CategorieA is overwritten before each item so that the item is built with the
                ' child being offered.
                p_Param.CategorieA = objRow.CatEnfant
                MenuContextuel_Items_Ajout_1_Zoom(p_Param, p_Element)
                ' Same limit as in the level menu: x starts at -1, so the loop stops after the
                ' third compatible child.
                x = x + 1
                If x = 2 Then
                    Exit For
                End If
            End If
        Next

        ' "//" in the element label becomes a space only for the submenu title; the direct items
        ' above received the label unchanged.
        p_Element = p_Element.Replace("//", " ")
        ' %1 is filled with the single-line label of Categorie0 and %2 with the element.
        Dim ZoomAjouter As ToolStripMenuItem = cms_Cube.Items.Add(g_Local.GetText("_#0657", _
                                                                                   "Décomposer %1 '%2' par...", _
                                                                                   _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Param.Categorie0), _
                                                                                   p_Element), Nothing)
        Dim sltLib As New SortedList(Of String, String)
        For Each objrow As dsCubeConfig.dtCubeCategorieRow In _dt_CatDispo.Rows
            If objrow.IsZoomable = True Then
                If MenuContextuel_Open_Controler_Compatibilite(p_Param.PanelName1, objrow.FieldName) Then
                    Dim llib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(objrow.FieldName)
                    ' Duplicate labels get the field name appended so that SortedList.Add does not
                    ' meet an existing key.
                    If sltLib.ContainsKey(llib) Then
                        llib &= " [" & objrow.FieldName & "]"
                    End If
                    sltLib.Add(llib, objrow.FieldName)
                End If
            End If
        Next

        For Each objKP As KeyValuePair(Of String, String) In sltLib
            ' Each submenu item receives its field name through CategorieA and shows the sorted
            ' label.
            p_Param.CategorieA = objKP.Value
            MenuContextuel_Items_Ajout_1_Zoom(ZoomAjouter.DropDownItems, p_Param, objKP.Key)
        Next

    End Sub

    ''' <summary>
    ''' Adds items that remove the row sub-levels below the clicked level. p_Compteur is passed by
    ''' reference down to the item builders, so any count they keep reaches the caller.
    ''' </summary>
    Private Sub MenuContextuel_Open_Suppression_Niveau_RowAxis(ByVal p_Level As Int32, ByRef p_Compteur As Int32)

        Dim lCat0 As String = ""
        Dim lCat1 As String = ""
        Dim lPan0 As String = ""
        Dim lPan1 As String = ""

        Select Case p_Level
            ' Level 0: one item removes both sub-levels, pan_R1 and pan_R2, carrying the
            ' categories at row levels 1 and 2.
            Case 0
                lPan0 = "pan_R1"
                lCat0 = vs_Cube.RowLevel(1).FieldName
                lPan1 = "pan_R2"
                lCat1 = vs_Cube.RowLevel(2).FieldName
                MenuContextuel_Items_Suppression_2_SousNiveaux(lCat0, lPan0, lCat1, lPan1, p_Compteur)
            ' Level 1: the category read is always row level 2, but the panel is pan_R1 with two
            ' row levels and pan_R2 with three; other counts add nothing.
            Case 1
                If vs_Cube.RowAxis.NbLevels = 2 Then
                    lPan0 = "pan_R1"
                    lCat0 = vs_Cube.RowLevel(2).FieldName
                    MenuContextuel_Items_Suppression_1_SousNiveau(lCat0, lPan0, p_Compteur)
                ElseIf vs_Cube.RowAxis.NbLevels = 3 Then
                    lPan0 = "pan_R2"
                    lCat0 = vs_Cube.RowLevel(2).FieldName
                    MenuContextuel_Items_Suppression_1_SousNiveau(lCat0, lPan0, p_Compteur)
                End If
            ' Level 2 and above use MenuContextuel_Items_Suppression_Niveau with the same panel
            ' choice as level 1.
            Case Else
                If vs_Cube.RowAxis.NbLevels = 2 Then
                    lPan0 = "pan_R1"
                    lCat0 = vs_Cube.RowLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Niveau(lCat0, lPan0, p_Compteur)
                ElseIf vs_Cube.RowAxis.NbLevels = 3 Then
                    lPan0 = "pan_R2"
                    lCat0 = vs_Cube.RowLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Niveau(lCat0, lPan0, p_Compteur)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Column-axis counterpart of the row removal method, with pan_C panels and ColumnLevel.
    ''' </summary>
    Private Sub MenuContextuel_Open_Suppression_Niveau_ColumnAxis(ByVal p_Level As Int32, ByRef p_Compteur As Int32)

        Dim lCat0 As String = ""
        Dim lCat1 As String = ""
        Dim lPan0 As String = ""
        Dim lPan1 As String = ""

        Select Case p_Level
            Case 0
                lPan0 = "pan_C1"
                lCat0 = vs_Cube.ColumnLevel(1).FieldName
                lPan1 = "pan_C2"
                lCat1 = vs_Cube.ColumnLevel(2).FieldName
                MenuContextuel_Items_Suppression_2_SousNiveaux(lCat0, lPan0, lCat1, lPan1, p_Compteur)
            Case 1
                If vs_Cube.ColumnAxis.NbLevels = 2 Then
                    lPan0 = "pan_C1"
                    lCat0 = vs_Cube.ColumnLevel(2).FieldName
                    MenuContextuel_Items_Suppression_1_SousNiveau(lCat0, lPan0, p_Compteur)
                ElseIf vs_Cube.ColumnAxis.NbLevels = 3 Then
                    lPan0 = "pan_C2"
                    lCat0 = vs_Cube.ColumnLevel(2).FieldName
                    MenuContextuel_Items_Suppression_1_SousNiveau(lCat0, lPan0, p_Compteur)
                End If
            Case Else
                If vs_Cube.ColumnAxis.NbLevels = 2 Then
                    lPan0 = "pan_C1"
                    lCat0 = vs_Cube.ColumnLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Niveau(lCat0, lPan0, p_Compteur)
                ElseIf vs_Cube.ColumnAxis.NbLevels = 3 Then
                    lPan0 = "pan_C2"
                    lCat0 = vs_Cube.ColumnLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Niveau(lCat0, lPan0, p_Compteur)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Adds items that remove a zoom under the clicked row level. This happens only when the
    ''' level's category is filtered to exactly one value, or when the category is absent from
    ''' _dt_CatRef.
    ''' </summary>
    Private Sub MenuContextuel_Open_Suppression_Zoom_RowAxis(ByVal p_Level As Int32)

        Dim lCat0 As String = ""
        Dim lCat1 As String = ""
        Dim lCat2 As String = ""
        Dim lUnite As Int32 = 0
        Dim lPan0 As String = ""
        Dim lPan1 As String = ""

        lCat0 = vs_Cube.RowLevel(p_Level).FieldName
        Dim dtRef As dsCubeConfig.dtCubeCategorieRow = _dt_CatRef.Rows.Find(lCat0)
        ' An unfiltered category jumps to Continuer and gets no item, and a filter holding several
        ' values exits; only a single-value filter falls through.
        If dtRef Is Nothing = False Then
            If dtRef.IsFiltered = False Then
                GoTo Continuer
            Else
                If dtRef.FilterContainsOneValue = False Then
                    Exit Sub
                End If
            End If
        End If

        Select Case p_Level
            ' Level 0 removes zooms at both sub-levels, pan_R1 and pan_R2; level 1 targets pan_R1
            ' or pan_R2 depending on whether there are two or three row levels. Deeper levels get
            ' no item.
            Case 0
                lPan0 = "pan_R1"
                lCat1 = vs_Cube.RowLevel(1).FieldName
                lPan1 = "pan_R2"
                lCat2 = vs_Cube.RowLevel(2).FieldName
                MenuContextuel_Items_Suppression_Zoom_2_SousNiveaux(lCat0, lCat1, lPan0, lCat2, lPan1)
            Case 1
                If vs_Cube.RowAxis.NbLevels = 2 Then
                    lPan0 = "pan_R1"
                    lCat1 = vs_Cube.RowLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Zoom(lCat0, lCat1, lPan0)
                ElseIf vs_Cube.RowAxis.NbLevels = 3 Then
                    lPan0 = "pan_R2"
                    lCat1 = vs_Cube.RowLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Zoom(lCat0, lCat1, lPan0)
                End If
        End Select

Continuer:
    End Sub

    ''' <summary>
    ''' Column-axis counterpart of the zoom removal method, with the same single-value filter rule.
    ''' </summary>
    Private Sub MenuContextuel_Open_Suppression_Zoom_ColumnAxis(ByVal p_Level As Int32)

        Dim lCat0 As String = ""
        Dim lCat1 As String = ""
        Dim lCat2 As String = ""
        Dim lUnite As Int32 = 0
        Dim lPan0 As String = ""
        Dim lPan1 As String = ""

        lCat0 = vs_Cube.ColumnLevel(p_Level).FieldName
        Dim dtRef As dsCubeConfig.dtCubeCategorieRow = _dt_CatRef.Rows.Find(lCat0)
        If dtRef Is Nothing = False Then
            If dtRef.IsFiltered = False Then
                GoTo Continuer
            Else
                If dtRef.FilterContainsOneValue = False Then
                    Exit Sub
                End If
            End If
        End If

        Select Case p_Level
            Case 0
                lPan0 = "pan_C1"
                lCat1 = vs_Cube.ColumnLevel(1).FieldName
                lPan1 = "pan_C2"
                lCat2 = vs_Cube.ColumnLevel(2).FieldName
                MenuContextuel_Items_Suppression_Zoom_2_SousNiveaux(lCat0, lCat1, lPan0, lCat2, lPan1)
            Case 1
                If vs_Cube.ColumnAxis.NbLevels = 2 Then
                    lPan0 = "pan_C1"
                    lCat1 = vs_Cube.ColumnLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Zoom(lCat0, lCat1, lPan0)
                ElseIf vs_Cube.ColumnAxis.NbLevels = 3 Then
                    lPan0 = "pan_C2"
                    lCat1 = vs_Cube.ColumnLevel(2).FieldName
                    MenuContextuel_Items_Suppression_Zoom(lCat0, lCat1, lPan0)
                End If
        End Select

Continuer:
    End Sub

    ''' <summary>
    ''' Adds one cancel item per active filter. When more than one filter is active, it also adds a
    ''' separator and a "cancel all" item built from the list that the per-filter builder
    ''' accumulates.
    ''' </summary>
    Private Sub MenuContextuel_Open_Annulation_Filtres_Actifs()

        Dim lCat0 As String = ""
        Dim lCptFiltreActif As Int32 = 0
        Dim lListeFiltreActif As String = ""
        Dim lDebut As Int32
        Dim lFin As Int32

        ' The loop bound is inclusive, so _ctMaxFiltre + 1 boxes are checked; a box counts as
        ' active only when it has both a Tag and non-empty text.
        For i As Int32 = 0 To _ctMaxFiltre
            If String.IsNullOrEmpty(_tab_txt_Filtre(i).Tag) = False Then
                If String.IsNullOrEmpty(_tab_txt_Filtre(i).BoxText) = False Then
                    ' The running list and counter are handed to this builder, and they change
                    ' only there; the "cancel all" test below depends on it updating them.
                    MenuContextuel_Items_Annulation_1_Filtre_Actif(_tab_txt_Filtre(i).Tag, lListeFiltreActif, lCptFiltreActif)

                End If
            End If
        Next

        ' Val reads the leading number of the text and gives 0 for empty or non-numeric text. A
        ' range is therefore active when either bound is above zero, e.g. an empty start with an
        ' end of "2".
        lDebut = Val(txt_FiltreAnneeDeb.BoxText)
        lFin = Val(txt_FiltreAnneeFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            ' Each date range box pair maps to a fixed token: Date-Y, Date-QQ, Date-MMM, Date-W
            ' and Date-D, for the Annee, Trimestre, Mois, Sem and Jour boxes respectively.
            MenuContextuel_Items_Annulation_1_Filtre_Actif("Date-Y", lListeFiltreActif, lCptFiltreActif)
        End If

        lDebut = Val(txt_FiltreTrimestreDeb.BoxText)
        lFin = Val(txt_FiltreTrimestreFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            MenuContextuel_Items_Annulation_1_Filtre_Actif("Date-QQ", lListeFiltreActif, lCptFiltreActif)
        End If

        lDebut = Val(txt_FiltreMoisDeb.BoxText)
        lFin = Val(txt_FiltreMoisFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            MenuContextuel_Items_Annulation_1_Filtre_Actif("Date-MMM", lListeFiltreActif, lCptFiltreActif)
        End If

        lDebut = Val(txt_FiltreSemDeb.BoxText)
        lFin = Val(txt_FiltreSemFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            MenuContextuel_Items_Annulation_1_Filtre_Actif("Date-W", lListeFiltreActif, lCptFiltreActif)
        End If

        lDebut = Val(txt_FiltreJourDeb.BoxText)
        lFin = Val(txt_FiltreJourFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            MenuContextuel_Items_Annulation_1_Filtre_Actif("Date-D", lListeFiltreActif, lCptFiltreActif)
        End If

        ' With a single active filter its own item already cancels it, so the separator and
        ' "cancel all" item appear only from two filters up.
        If lCptFiltreActif > 1 Then
            cms_Cube.Items.Add("-")
            MenuContextuel_Items_Annulation_Tous_Filtres_Actifs(lListeFiltreActif)
        End If

    End Sub

    ''' <summary>
    ''' Builds only the "cancel all" item, even for a single active filter. It collects the same
    ''' active filters as the per-filter method into a semicolon-separated list.
    ''' </summary>
    Private Sub MenuContextuel_Open_Annulation_Tous_Filtres_Actifs()

        Dim lCat0 As String = ""
        Dim lListeFiltreActif As String = ""
        Dim lDebut As Int32
        Dim lFin As Int32

        For i As Int32 = 0 To _ctMaxFiltre
            If String.IsNullOrEmpty(_tab_txt_Filtre(i).Tag) = False Then
                If String.IsNullOrEmpty(_tab_txt_Filtre(i).BoxText) = False Then
                    ' Each tag is appended with a leading ";", so the finished list always starts
                    ' with one extra separator.
                    lListeFiltreActif &= ";" & _tab_txt_Filtre(i).Tag
                End If
            End If
        Next

        lDebut = Val(txt_FiltreAnneeDeb.BoxText)
        lFin = Val(txt_FiltreAnneeFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            lListeFiltreActif &= ";" & "Date-Y"
        End If

        lDebut = Val(txt_FiltreTrimestreDeb.BoxText)
        lFin = Val(txt_FiltreTrimestreFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            lListeFiltreActif &= ";" & "Date-QQ"
        End If

        lDebut = Val(txt_FiltreMoisDeb.BoxText)
        lFin = Val(txt_FiltreMoisFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            lListeFiltreActif &= ";" & "Date-MMM"
        End If

        lDebut = Val(txt_FiltreSemDeb.BoxText)
        lFin = Val(txt_FiltreSemFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            lListeFiltreActif &= ";" & "Date-W"
        End If

        lDebut = Val(txt_FiltreJourDeb.BoxText)
        lFin = Val(txt_FiltreJourFin.BoxText)
        If lDebut > 0 OrElse lFin > 0 Then
            lListeFiltreActif &= ";" & "Date-D"
        End If

        ' With no active filter the list stays empty and no item is added.
        If lListeFiltreActif.Length > 0 Then
            ' Substring(1) drops the leading separator, e.g. ";A;Date-Y" becomes "A;Date-Y".
            MenuContextuel_Items_Annulation_Tous_Filtres_Actifs(lListeFiltreActif.Substring(1))
        End If

    End Sub

    ''' <summary>
    ''' Tests whether p_categorie could go on p_PanelName by staging a trial layout in the
    ''' _Categorie_pan_* fields; Coherence_Compatibilite_Categories then returns the answer.
    ''' </summary>
    Private Function MenuContextuel_Open_Controler_Compatibilite(ByVal p_PanelName As String, ByVal p_categorie As String) As Boolean

        ' Each call starts from the panels' current tags, so one trial does not leak into the
        ' next.
        _Categorie_pan_R0 = pan_R0.Tag
        _Categorie_pan_R1 = pan_R1.Tag
        _Categorie_pan_R2 = pan_R2.Tag
        _Categorie_pan_C0 = pan_C0.Tag
        _Categorie_pan_C1 = pan_C1.Tag
        _Categorie_pan_C2 = pan_C2.Tag

        Select Case p_PanelName
            Case "pan_R1"
                ' Placing a category at level 1 also empties level 2 of the same axis, so nothing
                ' sits below the new category. A level-2 placement leaves level 1 as it is, and
                ' any other panel name tests the current layout unchanged.
                _Categorie_pan_R1 = p_categorie
                _Categorie_pan_R2 = ""
            Case "pan_R2"
                _Categorie_pan_R2 = p_categorie
            Case "pan_C1"
                _Categorie_pan_C1 = p_categorie
                _Categorie_pan_C2 = ""
            Case "pan_C2"
                _Categorie_pan_C2 = p_categorie
        End Select

        ' The trial values stay in the fields after return, so the fields no longer mirror the
        ' panel tags.
        Return Coherence_Compatibilite_Categories()

    End Function

    ''' <summary>
    ''' Adds four display-mode items (Code, Désignation, Code et désignation, Désignation et code)
    ''' for one axis level and checks the mode that level currently uses. Each item is tagged with
    ''' the dimension, level, category and mode that MenuContextuel_Action_Afficher receives.
    ''' </summary>
    Private Sub MenuContextuel_Items_Afficher(ByVal p_ItemColl As ToolStripItemCollection, _
                                              ByVal p_Dimension As eCubeDimension, _
                                              ByVal p_Level As Int32, _
                                              ByVal p_Categorie As String)

        Dim lMenuItem As ToolStripMenuItem
        Dim lParam As sMenuCubeParam
        lParam = New sMenuCubeParam
        Dim TitleDisplay As eCubeTitleDisplay

        ' Any dimension other than RowAxis reads the column level.
        If p_Dimension = eCubeDimension.RowAxis Then
            TitleDisplay = vs_Cube.RowLevel(p_Level).TitleDisplay
        Else
            TitleDisplay = vs_Cube.ColumnLevel(p_Level).TitleDisplay
        End If

        lMenuItem = p_ItemColl.Add(g_Local.GetText("_#0091", "Code"), Nothing, AddressOf MenuContextuel_Action_Afficher)
        If TitleDisplay = eCubeTitleDisplay.Code Then lMenuItem.Checked = True
        lParam.Dimension = p_Dimension
        lParam.Level = p_Level
        lParam.Categorie0 = p_Categorie
        ' The mode stored in each item's Tag is the one that item offers, not the current one;
        ' DoubleEffet is False on all four.
        lParam.TitleDisplay = eCubeTitleDisplay.Code
        lParam.DoubleEffet = False
        lMenuItem.Tag = lParam

        lMenuItem = p_ItemColl.Add(g_Local.GetText("_#0658", "Désignation"), Nothing, AddressOf MenuContextuel_Action_Afficher)
        If TitleDisplay = eCubeTitleDisplay.Designation Then lMenuItem.Checked = True
        lParam.Dimension = p_Dimension
        lParam.Level = p_Level
        lParam.Categorie0 = p_Categorie
        lParam.TitleDisplay = eCubeTitleDisplay.Designation
        lParam.DoubleEffet = False
        lMenuItem.Tag = lParam

        lMenuItem = p_ItemColl.Add(g_Local.GetText("_#0659", "Code et désignation"), Nothing, AddressOf MenuContextuel_Action_Afficher)
        If TitleDisplay = eCubeTitleDisplay.CodeDesignation Then lMenuItem.Checked = True
        lParam.Dimension = p_Dimension
        lParam.Level = p_Level
        lParam.Categorie0 = p_Categorie
        lParam.TitleDisplay = eCubeTitleDisplay.CodeDesignation
        lParam.DoubleEffet = False
        lMenuItem.Tag = lParam

        lMenuItem = p_ItemColl.Add(g_Local.GetText("_#0660", "Désignation et code"), Nothing, AddressOf MenuContextuel_Action_Afficher)
        If TitleDisplay = eCubeTitleDisplay.DesignationCode Then lMenuItem.Checked = True
        lParam.Dimension = p_Dimension
        lParam.Level = p_Level
        lParam.Categorie0 = p_Categorie
        lParam.TitleDisplay = eCubeTitleDisplay.DesignationCode
        lParam.DoubleEffet = False
        lMenuItem.Tag = lParam

    End Sub

    ''' <summary>
    ''' Adds a separator when the menu already has items, then an entry that opens the measures
    ''' window.
    ''' </summary>
    Private Sub MenuContextuel_Items_Mesures()

        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If
        Dim lMenuItem As ToolStripMenuItem = cms_Cube.Items.Add(g_Local.GetText("_#1239", "Mesures") & "...", resImages.mesure_std, AddressOf MenuContextuel_Action_Ouvrir_Fenetre_Mesures)

    End Sub

    ''' <summary>
    ''' Adds a copy entry for a header box, preceded by a separator when needed.
    ''' </summary>
    Private Sub MenuContextuel_Items_Copier_HeaderBox()

        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If
        Dim lMenuItem As ToolStripMenuItem = cms_Cube.Items.Add(g_Local.GetText("_#0777", "Copier le contenu de la cellule"), resImages.copier, AddressOf MenuContextuel_Action_Copier_HeaderBox)

    End Sub

    ''' <summary>
    ''' Uses the same label key _#0777 as the header-box copy entry but a different handler,
    ''' MenuContextuel_Action_Copier_Cellule.
    ''' </summary>
    Private Sub MenuContextuel_Items_Copier_Cellule()

        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If
        Dim lMenuItem As ToolStripMenuItem = cms_Cube.Items.Add(g_Local.GetText("_#0777", "Copier le contenu de la cellule"), _
                                                                resImages.copier, AddressOf MenuContextuel_Action_Copier_Cellule)

    End Sub

#End Region

End Class
