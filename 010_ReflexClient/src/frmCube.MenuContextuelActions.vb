' Builds the entries of the cube's context menu cms_Cube and handles their clicks. Each
' MenuContextuel_Items_* method adds one or a few items, wires a MenuContextuel_Action_* handler
' to them and stores in Tag an sMenuCubeParam holding the level, categories and panel names the
' handler needs. The "remove all filters" item is the exception: its Tag is a semicolon-joined
' string of categories. Handlers read Tag back, change the category rows of _dt_CatRef, the
' clipboard or the sort combos, and then call Cube_MiseAJour only when DoubleEffet is False. A
' counter passed ByRef through several item builders lets a group of removal items share one
' leading separator.
Imports VB = Microsoft.VisualBasic
Imports ReflexClient.StorageArea.dsCubeConfig
Imports CalreVo.Controls
Imports ZedGraph

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Context menu event  "

    ''' <summary>
    ''' Adds a "Copy..." submenu for a clicked column header, with one entry for the header text and
    ''' one for the header's code at p_Level.
    ''' </summary>
    Private Sub MenuContextuel_Items_Copier_ColumnAxis(ByVal p_Level As Integer)

        Dim v_new As ToolStripMenuItem
        Dim v_new_Copier As ToolStripMenuItem
        Dim v_Param As sMenuCubeParam = Nothing

        ' --------------------
        ' Séparateur préalable
        ' --------------------
        If cms_Cube.Items.Count > 0 Then
            ' A "-" text makes the strip add a separator, and it is added only when items already
            ' exist, so the menu never opens with a separator.
            cms_Cube.Items.Add("-")
        End If

        v_new_Copier = cms_Cube.Items.Add(g_Local.GetText("_#0780", "Copier..."), resImages.copier)

        v_new = v_new_Copier.DropDownItems.Add(g_Local.GetText("_#0782", "Le contenu de la cellule"), Nothing, AddressOf MenuContextuel_Action_Copier_HeaderBox)
        ' Only this last item gets the Tag below, because
        ' MenuContextuel_Action_Copier_Code_ColumnAxis reads Level from it; the header-text
        ' handler reads no Tag.
        v_new = v_new_Copier.DropDownItems.Add(g_Local.GetText("_#0796", "Le code"), Nothing, AddressOf MenuContextuel_Action_Copier_Code_ColumnAxis)
        ' --------
        ' Libellés
        ' --------
        v_Param.Level = p_Level
        ' DoubleEffet False means the handler refreshes the cube itself; copy handlers ignore it.
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Row-axis twin of MenuContextuel_Items_Copier_ColumnAxis; only the code handler differs,
    ''' reading _RowHeaderClic instead of _ColumnHeaderClic.
    ''' </summary>
    Private Sub MenuContextuel_Items_Copier_RowAxis(ByVal p_Level As Integer)

        Dim v_new As ToolStripMenuItem
        Dim v_new_Copier As ToolStripMenuItem
        Dim v_Param As sMenuCubeParam = Nothing

        ' --------------------
        ' Séparateur préalable
        ' --------------------
        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If

        v_new_Copier = cms_Cube.Items.Add(g_Local.GetText("_#0780", "Copier..."), resImages.copier)

        v_new = v_new_Copier.DropDownItems.Add(g_Local.GetText("_#0782", "Le contenu de la cellule"), Nothing, AddressOf MenuContextuel_Action_Copier_HeaderBox)
        v_new = v_new_Copier.DropDownItems.Add(g_Local.GetText("_#0796", "Le code"), Nothing, AddressOf MenuContextuel_Action_Copier_Code_RowAxis)
        ' --------
        ' Libellés
        ' --------
        v_Param.Level = p_Level
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Adds one two-area item per sort name in p_cbo_SortName to p_ItemColl, area 0 for ascending
    ''' and area 1 for descending. The combo's current choice is shown checked, with p_Order_Index
    ''' as its active area.
    ''' </summary>
    Private Sub MenuContextuel_Items_Trier(ByVal p_ItemColl As System.Windows.Forms.ToolStripItemCollection, _
                                           ByVal p_Level As Integer, _
                                           ByVal p_cbo_SortName As VSComboBox, _
                                           ByVal p_Order_Index As Integer)

        Dim v_new As VSToolStripAreaMenuItem
        Dim v_Param As sMenuCubeParam = Nothing

        ' -----------------
        ' Tri
        ' -----------------
        For v_i As Integer = 0 To p_cbo_SortName.Items.Count - 1

            v_new = New VSToolStripAreaMenuItem()
            ' The label is padded with 35 spaces so the item is wider than the name alone.
            v_new.Text = p_cbo_SortName.Items(v_i) & Space(35)
            v_new.Area(0).Image = resImages.trier
            v_new.Area(1).Image = resImages.trier_desc
            v_new.Area(0).Text = "Asc"
            v_new.Area(1).Text = "Desc"
            AddHandler v_new.Click, AddressOf MenuContextuel_Action_Trier
            p_ItemColl.Add(v_new)

            ' The first sort name defaults to area 0 (Asc) and every other name to area 1 (Desc);
            ' with three names the defaults are 0, 1, 1.
            v_new.DefaultIndex = IIf(v_i = 0, 0, 1)

            ' Mirrors the combo state: if SelectedIndex is 2, only the third item is checked, and
            ' its area is set to the current order index.
            If v_i = p_cbo_SortName.SelectedIndex Then
                v_new.Checked = True
                v_new.AreaIndex = p_Order_Index
            End If

            v_Param.Level = p_Level
            ' Index is the item's position in the combo, which MenuContextuel_Action_Trier writes
            ' back as SelectedIndex.
            v_Param.Index = v_i
            v_Param.DoubleEffet = False
            v_new.Tag = v_Param
        Next

    End Sub

    ''' <summary>
    ''' Adds an item that undoes the last automatic filter on p_Categorie;
    ''' MenuContextuel_Action_Retirer_Filtre_Auto finds the category through Categorie0.
    ''' </summary>
    Private Sub MenuContextuel_Items_Restaurer_1_Filtre(ByVal p_Categorie As String)

        Dim v_new As ToolStripMenuItem
        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Categorie)
        Dim v_Param As sMenuCubeParam = Nothing

        ' -----------------
        ' Retour au filtre précédent
        ' -----------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0661", "Restaurer le filtre précédent sur %1", v_CategorieLib), resImages.filtre_restaurer, AddressOf MenuContextuel_Action_Retirer_Filtre_Auto)

        v_Param.Categorie0 = p_Categorie
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Adds "filter on" and, for non-date categories, "exclude" items for the clicked row element
    ''' at p_Level. Nothing is added when Selection_Chercher_Slot_Filtre returns False for the
    ''' category.
    ''' </summary>
    Private Sub MenuContextuel_Items_Ajout_1_Filtre_RowAxis(ByVal p_Level As Integer, ByVal p_Categorie As String, ByVal p_Element As String)

        Dim v_new As ToolStripMenuItem
        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Categorie)
        Dim v_Param As sMenuCubeParam = Nothing

        If Not Selection_Chercher_Slot_Filtre(p_Categorie) Then
            Exit Sub
        End If

        ' -----------------
        ' Filtre Inclure
        ' -----------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0662", "Filtrer sur %1 '%2'", v_CategorieLib, p_Element), resImages.filtre_ajouter, AddressOf MenuContextuel_Action_Poser_Filtre_Inclure_RowAxis)

        v_Param.Level = p_Level
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

        ' The test is case-insensitive, so a category named "Date_Vente" gets only the include
        ' item.
        If Not p_Categorie.ToLower.StartsWith("date") Then
            ' -----------------
            ' Filtre Exclure
            ' -----------------
            v_new = cms_Cube.Items.Add(g_Local.GetText("_#0808", "Exclure %1 '%2'", v_CategorieLib, p_Element), resImages.filtre_supprimer, AddressOf MenuContextuel_Action_Poser_Filtre_Exclure_RowAxis)

        End If

        ' When no exclude item was added, v_new still points at the include item, so this repeats
        ' that item's Tag with the same values.
        v_Param.Level = p_Level
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Column-axis twin of the row-axis builder; the only extra step is the "//" replacement in the
    ''' element.
    ''' </summary>
    Private Sub MenuContextuel_Items_Ajout_1_Filtre_ColumnAxis(ByVal p_Level As Integer, ByVal p_Categorie As String, ByVal p_Element As String)

        Dim v_new As ToolStripMenuItem
        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Categorie)
        Dim v_Param As sMenuCubeParam = Nothing

        ' Column header elements can hold "//", which is turned into a space before it goes into
        ' the label.
        p_Element = p_Element.Replace("//", " ")

        If Not Selection_Chercher_Slot_Filtre(p_Categorie) Then
            Exit Sub
        End If

        ' -----------------
        ' Filtre Inclure
        ' -----------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0662", "Filtrer sur %1 '%2'", v_CategorieLib, p_Element), resImages.filtre_ajouter, AddressOf MenuContextuel_Action_Poser_Filtre_Inclure_ColumnAxis)

        v_Param.Level = p_Level
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

        If Not p_Categorie.ToLower.StartsWith("date") Then
            ' -----------------
            ' Filtre Exclure
            ' -----------------
            v_new = cms_Cube.Items.Add(g_Local.GetText("_#0808", "Exclure %1 '%2'", v_CategorieLib, p_Element), resImages.filtre_supprimer, AddressOf MenuContextuel_Action_Poser_Filtre_Exclure_ColumnAxis)

        End If

        v_Param.Level = p_Level
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Adds a top-level "add level" item for p_CategorieEnfant under p_CategorieParent, with its
    ''' label taken from the localized text.
    ''' </summary>
    Private Sub MenuContextuel_Items_Ajout_1_Niveau(ByVal p_PanelName As String, ByVal p_CategorieParent As String, ByVal p_CategorieEnfant As String)

        Dim v_new As ToolStripMenuItem
        Dim v_CategorieEnfantLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_CategorieEnfant)
        Dim v_Param As sMenuCubeParam = Nothing

        ' -----------------
        ' Ajout de niveau inférieur
        ' -----------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0663", "Ajouter le niveau %1", v_CategorieEnfantLib), resImages.niveau_ajouter, AddressOf MenuContextuel_Action_Ajouter_Niveau)

        ' Categorie0 carries the parent, CategorieA the child to add and PanelName1 the panel it
        ' belongs to, for MenuContextuel_Action_Ajouter_Niveau.
        v_Param.Categorie0 = p_CategorieParent
        v_Param.CategorieA = p_CategorieEnfant
        v_Param.PanelName1 = p_PanelName
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Overload that adds the same action to any item collection, such as a submenu, with a label
    ''' supplied by the caller instead of a localized text.
    ''' </summary>
    Private Sub MenuContextuel_Items_Ajout_1_Niveau(ByVal p_ItemColl As System.Windows.Forms.ToolStripItemCollection, _
                                                    ByVal p_PanelName As String, _
                                                    ByVal p_CategorieParent As String, _
                                                    ByVal p_CategorieEnfant As String, _
                                                    ByVal p_LibelleEnfant As String)

        Dim v_new As ToolStripMenuItem
        Dim v_Param As sMenuCubeParam = Nothing

        ' -----------------
        ' Ajout de niveau inférieur
        ' -----------------
        v_new = p_ItemColl.Add(p_LibelleEnfant, resImages.niveau_ajouter, AddressOf MenuContextuel_Action_Ajouter_Niveau)

        v_Param.Categorie0 = p_CategorieParent
        v_Param.CategorieA = p_CategorieEnfant
        v_Param.PanelName1 = p_PanelName
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Adds a top-level "break down" item whose label names the clicked element of Categorie0 and
    ''' the sub-category CategorieA. For example, "A//B" becomes "A B" in the label.
    ''' </summary>
    Private Sub MenuContextuel_Items_Ajout_1_Zoom(ByVal p_Param As sMenuCubeParam, ByVal p_Element As String)

        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Param.Categorie0)
        Dim v_SousCategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Param.CategorieA)
        Dim v_new As ToolStripMenuItem
        Dim v_libelle As String

        p_Element = p_Element.Replace("//", " ")

        v_libelle = g_Local.GetText("_#0664", "Décomposer %1 '%2' par %3", v_CategorieLib, p_Element, v_SousCategorieLib)
        v_new = cms_Cube.Items.Add(v_libelle, resImages.decomposer, AddressOf MenuContextuel_Action_Ajouter_Zoom)

        ' p_Param is passed ByVal, and the Tag is given this DoubleEffet True version of it.
        p_Param.DoubleEffet = True
        v_new.Tag = p_Param

    End Sub

    ''' <summary>
    ''' Overload that adds the break-down item to a given collection, with a caller-supplied label.
    ''' </summary>
    Private Sub MenuContextuel_Items_Ajout_1_Zoom(ByVal p_ItemColl As System.Windows.Forms.ToolStripItemCollection, _
                                                  ByVal p_Param As sMenuCubeParam, _
                                                  ByVal p_LibelleEnfant As String)

        Dim v_new As ToolStripMenuItem

        v_new = p_ItemColl.Add(p_LibelleEnfant, resImages.decomposer, AddressOf MenuContextuel_Action_Ajouter_Zoom)

        p_Param.DoubleEffet = True
        v_new.Tag = p_Param

    End Sub

    ''' <summary>
    ''' Adds a "remove level" item for p_Categorie. p_compteur is shared ByRef with the other
    ''' removal builders: the first of them puts down a separator and each one increments the count.
    ''' </summary>
    Private Sub MenuContextuel_Items_Suppression_Niveau(ByVal p_Categorie As String, ByVal p_PanelName As String, ByRef p_compteur As Integer)

        Dim v_new As ToolStripMenuItem
        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Categorie)
        Dim v_Param As sMenuCubeParam = Nothing

        ' Séparateur préalable
        If p_compteur = 0 AndAlso cms_Cube.Items.Count > 0 Then cms_Cube.Items.Add("-")

        p_compteur += 1

        ' -------------------------
        ' Supprimer le niveau %1
        ' -------------------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0665", "Supprimer le niveau %1", v_CategorieLib), resImages.niveau_suprimer, AddressOf MenuContextuel_Action_Supprimer_Niveau)

        v_Param.Categorie1 = p_Categorie
        v_Param.PanelName1 = p_PanelName
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Same action as MenuContextuel_Items_Suppression_Niveau, with the fixed label "remove the
    ''' lower level" instead of the category's name.
    ''' </summary>
    Private Sub MenuContextuel_Items_Suppression_1_SousNiveau(ByVal p_Categorie As String, ByVal p_PanelName As String, ByRef p_compteur As Integer)

        Dim v_new As ToolStripMenuItem
        Dim v_Param As sMenuCubeParam = Nothing

        ' Séparateur préalable
        If p_compteur = 0 AndAlso cms_Cube.Items.Count > 0 Then cms_Cube.Items.Add("-")

        p_compteur += 1

        ' -------------------------
        ' Supprimer le niveau inférieur
        ' -------------------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0666", "Supprimer le niveau inférieur"), resImages.niveau_suprimer, AddressOf MenuContextuel_Action_Supprimer_Niveau)

        v_Param.Categorie1 = p_Categorie
        v_Param.PanelName1 = p_PanelName
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Adds one item that removes two levels at once. Categorie1/PanelName1 and
    ''' Categorie2/PanelName2 describe the two levels for
    ''' MenuContextuel_Action_Supprimer_2_SousNiveaux.
    ''' </summary>
    Private Sub MenuContextuel_Items_Suppression_2_SousNiveaux(ByVal p_Categorie1 As String, ByVal p_PanelName1 As String, _
                                                               ByVal p_Categorie2 As String, ByVal p_PanelName2 As String, _
                                                               ByRef p_compteur As Integer)

        Dim v_new As ToolStripMenuItem
        Dim v_Param As sMenuCubeParam = Nothing

        ' Séparateur préalable
        If p_compteur = 0 AndAlso cms_Cube.Items.Count > 0 Then cms_Cube.Items.Add("-")

        p_compteur += 1

        ' -------------------------
        ' Supprimer les niveaux inférieurs
        ' -------------------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0667", "Supprimer les niveaux inférieurs"), resImages.niveau_suprimer, AddressOf MenuContextuel_Action_Supprimer_2_SousNiveaux)

        v_Param.Categorie1 = p_Categorie1
        v_Param.Categorie2 = p_Categorie2
        v_Param.PanelName1 = p_PanelName1
        v_Param.PanelName2 = p_PanelName2
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Adds an item that restores the filter on p_Categorie0 and removes level p_Categorie1. Its
    ''' separator does not depend on any counter.
    ''' </summary>
    Private Sub MenuContextuel_Items_Suppression_Zoom(ByVal p_Categorie0 As String, ByVal p_Categorie1 As String, ByVal p_PanelName1 As String)

        Dim v_new As ToolStripMenuItem
        ' "//" in the category label is turned into a space before it is placed in the text.
        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Categorie0).Replace("//", " ")
        Dim v_Param As sMenuCubeParam = Nothing

        If cms_Cube.Items.Count > 0 Then cms_Cube.Items.Add("-")

        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0668", "Restaurer le filtre précédent sur %1 et supprimer le niveau inférieur", v_CategorieLib), resImages.decomposer_annuler, AddressOf MenuContextuel_Action_Supprimer_Zoom)

        v_Param.Categorie0 = p_Categorie0
        v_Param.Categorie1 = p_Categorie1
        v_Param.PanelName1 = p_PanelName1
        ' DoubleEffet True marks the Tag of this combined restore-and-remove item.
        v_Param.DoubleEffet = True
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Two-level variant of MenuContextuel_Items_Suppression_Zoom. Here the category label is used
    ''' as returned, with no "//" replacement.
    ''' </summary>
    Private Sub MenuContextuel_Items_Suppression_Zoom_2_SousNiveaux(ByVal p_Categorie0 As String, ByVal p_Categorie1 As String, ByVal p_PanelName1 As String, ByVal p_Categorie2 As String, ByVal p_PanelName2 As String)

        Dim v_new As ToolStripMenuItem
        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Categorie0)
        Dim v_Param As sMenuCubeParam = Nothing

        If cms_Cube.Items.Count > 0 Then cms_Cube.Items.Add("-")

        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0669", "Restaurer le filtre précédent sur %1 et supprimer les niveaux inférieurs", v_CategorieLib), resImages.decomposer_annuler, AddressOf MenuContextuel_Action_Supprimer_Zoom_2_SousNiveaux)

        v_Param.Categorie0 = p_Categorie0
        v_Param.Categorie1 = p_Categorie1
        v_Param.Categorie2 = p_Categorie2
        v_Param.PanelName1 = p_PanelName1
        v_Param.PanelName2 = p_PanelName2
        v_Param.DoubleEffet = True
        v_new.Tag = v_Param

    End Sub

    ''' <summary>
    ''' Adds a "remove filter on" item for one active filter and appends p_Categorie to
    ''' p_Toutes_Categories. That string is what MenuContextuel_Items_Annulation_Tous_Filtres_Actifs
    ''' later stores.
    ''' </summary>
    Private Sub MenuContextuel_Items_Annulation_1_Filtre_Actif(ByVal p_Categorie As String, ByRef p_Toutes_Categories As String, ByRef p_compteur As Integer)

        Dim v_new As ToolStripMenuItem
        Dim v_CategorieLib As String = _App_Cube.Get_Libelle_Categorie_MonoLigne(p_Categorie)
        Dim v_Param As sMenuCubeParam = Nothing

        If p_compteur = 0 AndAlso cms_Cube.Items.Count > 0 Then cms_Cube.Items.Add("-")

        p_compteur += 1

        ' -------------------------
        ' Supprimer le filtre %1
        ' -------------------------
        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0670", "Supprimer le filtre sur %1", v_CategorieLib), resImages.filtre_supprimer, AddressOf MenuContextuel_Action_Retirer_Filtre_Actif)

        v_Param.Categorie0 = p_Categorie
        v_Param.DoubleEffet = False
        v_new.Tag = v_Param

        ' The first call starts the list and later calls append with ";". With categories A then B
        ' and a zero counter on entry, the result is "A;B".
        If p_compteur = 1 Then
            p_Toutes_Categories = p_Categorie
        Else
            p_Toutes_Categories = p_Toutes_Categories & ";" & p_Categorie
        End If

    End Sub

    ''' <summary>
    ''' Adds "remove all filters"; Tag is the semicolon list built by the calls above, not an
    ''' sMenuCubeParam.
    ''' </summary>
    Private Sub MenuContextuel_Items_Annulation_Tous_Filtres_Actifs(ByVal p_Toutes_Categories As String)

        Dim v_new As ToolStripMenuItem

        v_new = cms_Cube.Items.Add(g_Local.GetText("_#0671", "Supprimer tous les filtres"), resImages.filtre_supprimer, AddressOf MenuContextuel_Action_Retirer_Tous_Filtre_Actif)

        v_new.Tag = p_Toutes_Categories

    End Sub

    Private Sub MenuContextuel_Action_Ouvrir_Fenetre_Mesures(ByVal sender As Object, ByVal e As System.EventArgs)

        Formulaire_Ouvrir_Fenetre_Mesures()

    End Sub

    ''' <summary>
    ''' Copies the text of the header box that was clicked, held in _HeaderBoxClic.
    ''' </summary>
    Private Sub MenuContextuel_Action_Copier_HeaderBox(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Clipboard.SetText throws on null or empty text, so an empty header copies nothing and
        ' leaves the clipboard unchanged.
        If String.IsNullOrEmpty(_HeaderBoxClic.Text) Then Exit Sub

        ' Any clipboard exception is dropped, so a failed copy shows no message.
        Try
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(_HeaderBoxClic.Text)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern for the clicked data cell held in _CellClic.
    ''' </summary>
    Private Sub MenuContextuel_Action_Copier_Cellule(ByVal sender As Object, ByVal e As System.EventArgs)

        If String.IsNullOrEmpty(_CellClic.Text) Then Exit Sub

        Try
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(_CellClic.Text)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Copies the code of the clicked column header at the level stored in Tag; Key(Level) selects
    ''' that level's key in _ColumnHeaderClic.
    ''' </summary>
    Private Sub MenuContextuel_Action_Copier_Code_ColumnAxis(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim v_Param As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)

        If String.IsNullOrEmpty(_ColumnHeaderClic.Key(v_Param.Level).Code) Then Exit Sub

        Try
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(_ColumnHeaderClic.Key(v_Param.Level).Code)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Row-axis twin, reading the key from _RowHeaderClic.
    ''' </summary>
    Private Sub MenuContextuel_Action_Copier_Code_RowAxis(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim v_Param As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)

        If String.IsNullOrEmpty(_RowHeaderClic.Key(v_Param.Level).Code) Then Exit Sub

        Try
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(_RowHeaderClic.Key(v_Param.Level).Code)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Affichage du titre d'un niveau (code, désignation...) : la catégorie garde le choix et le
    ''' repasse au niveau à chaque construction du cube.
    ''' </summary>
    Private Sub MenuContextuel_Action_Afficher(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim v_Param As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
        ' Rows.Find looks up the category by primary key and returns Nothing when it is absent. In
        ' that case the display choice is not stored, but the recalculation below still runs.
        Dim v_Categorie As dsCubeConfig.dtCubeCategorieRow = CType(_dt_CatRef.Rows.Find(v_Param.Categorie0), dsCubeConfig.dtCubeCategorieRow)

        If v_Categorie IsNot Nothing Then v_Categorie.TitleDisplay = v_Param.TitleDisplay

        If Not v_Param.DoubleEffet Then
            ' The headers' texts are made when the cube is built: a sort alone keeps the former ones.
            Formulaire_Demande_Recalcul()
            Cube_MiseAJour()
        End If

    End Sub

    ''' <summary>
    ''' Applies a sort chosen from the menu: the clicked item's Index selects the sort name and its
    ''' AreaIndex (0 Asc, 1 Desc) selects the order.
    ''' </summary>
    Private Sub MenuContextuel_Action_Trier(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim v_Item As VSToolStripAreaMenuItem = CType(sender, VSToolStripAreaMenuItem)
        Dim v_Param As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
        Dim v_cbo_sortName As VSComboBox = Nothing
        Dim v_cbo_sortOrder As VSComboBox = Nothing

        ' ----------------
        ' Recherche des combos de tri
        ' ----------------         
        v_cbo_sortName = New VSComboBox()
        v_cbo_sortOrder = New VSComboBox()

        ' The two new combos are handed with the level to Formulaire_Get_Combos_Sort. The
        ' SelectedIndex values set just after carry the choice.
        Formulaire_Get_Combos_Sort(v_Param.Level, v_cbo_sortName, v_cbo_sortOrder)

        v_cbo_sortName.SelectedIndex = v_Param.Index
        v_cbo_sortOrder.SelectedIndex = v_Item.AreaIndex

        ' A sort needs only Cube_MiseAJour, with no Formulaire_Demande_Recalcul beforehand.
        If Not v_Param.DoubleEffet Then
            Cube_MiseAJour()
        End If

    End Sub

    ''' <summary>
    ''' Removes the active filter on Categorie0. Both filter memories on the category row are
    ''' blanked, and the data is then refiltered with empty strings.
    ''' </summary>
    Private Sub MenuContextuel_Action_Retirer_Filtre_Actif(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim v_autofilter_old As String
        Dim v_aff_new As String
        Dim v_Param As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
        Dim v_Row_Categ As dtCubeCategorieRow

        v_aff_new = ""
        v_autofilter_old = ""

        v_Row_Categ = _dt_CatRef.Rows.Find(v_Param.Categorie0)
        If Not v_Row_Categ Is Nothing Then
            v_Row_Categ.AutoFilterOld = ""
            v_Row_Categ.AutoFilterNew = ""
        End If

        ' The follow-up runs only when Cube_Filtrer_Donnees reports success, so on failure the
        ' blanked row values stay but the cube is not refreshed.
        If Cube_Filtrer_Donnees(v_Param.Categorie0, v_aff_new, v_autofilter_old) Then
            ' If this category is the one recorded in _FieldName_Decochage_LimiterLignes, the
            ' record is cleared and the row limit in _Win_Cube is switched back on.
            If _FieldName_Decochage_LimiterLignes = v_Param.Categorie0 Then
                _FieldName_Decochage_LimiterLignes = ""
                _Win_Cube._Config_LimiterLignes = True
            End If
            If Not v_Param.DoubleEffet Then
                Cube_MiseAJour()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes every filter listed in Tag. "A;B" is split into A and B, and each is cleared and
    ''' refiltered in turn.
    ''' </summary>
    Private Sub MenuContextuel_Action_Retirer_Tous_Filtre_Actif(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim v_Toutes_Categories As String = sender.tag.ToString
        Dim v_Toutes_Categories_Table() As String
        Dim v_Categorie As String
        Dim v_autofilter_old As String
        Dim v_aff_new As String
        Dim v_Row_Categ As dtCubeCategorieRow

        v_Toutes_Categories_Table = v_Toutes_Categories.Split(CChar(";"))

        v_aff_new = ""
        v_autofilter_old = ""

        For v_i As Integer = 0 To v_Toutes_Categories_Table.GetUpperBound(0)
            v_Categorie = v_Toutes_Categories_Table(v_i)

            v_Row_Categ = _dt_CatRef.Rows.Find(v_Categorie)
            If Not v_Row_Categ Is Nothing Then
                v_Row_Categ.AutoFilterOld = ""
                v_Row_Categ.AutoFilterNew = ""
            End If

            ' Results are not checked here: a failure on one category does not stop the others,
            ' and the cube is refreshed at the end in every case.
            Call Cube_Filtrer_Donnees(v_Categorie, v_aff_new, v_autofilter_old)
        Next

        ' Unlike the single-filter handler, any recorded field turns the row limit back on,
        ' whichever categories were in the list.
        If _FieldName_Decochage_LimiterLignes.Length > 0 Then
            _FieldName_Decochage_LimiterLignes = ""
            _Win_Cube._Config_LimiterLignes = True
        End If


        ' This handler has no DoubleEffet test because its Tag is a plain string.
        Cube_MiseAJour()

    End Sub

    ''' <summary>
    ''' Restores the filter that was in place before the last automatic one on Categorie0.
    ''' </summary>
    Private Sub MenuContextuel_Action_Retirer_Filtre_Auto(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim v_autofilter_old As String
        Dim v_aff_new As String
        Dim v_Param As sMenuCubeParam = CType(sender.tag, sMenuCubeParam)
        Dim v_Row_Categ As dtCubeCategorieRow

        v_aff_new = ""
        v_autofilter_old = ""

        v_Row_Categ = _dt_CatRef.Rows.Find(v_Param.Categorie0)
        If Not v_Row_Categ Is Nothing Then
            ' AutoFilterOld is read before the row is blanked. If the row is not found, the value
            ' stays "" and both filter calls below receive empty text.
            v_autofilter_old = v_Row_Categ.AutoFilterOld
            v_Row_Categ.AutoFilterOld = ""
            v_Row_Categ.AutoFilterNew = ""
        End If

        ' The data is first unfiltered with "" and then filtered again with the saved old value;
        ' the second step and the refresh happen only if the first succeeds.
        If Cube_Filtrer_Donnees(v_Param.Categorie0, v_aff_new, "") Then
            If Cube_Filtrer_Donnees(v_Param.Categorie0, v_aff_new, v_autofilter_old) Then
                If _FieldName_Decochage_LimiterLignes = v_Param.Categorie0 Then
                    _FieldName_Decochage_LimiterLignes = ""
                    _Win_Cube._Config_LimiterLignes = True
                End If
                If Not v_Param.DoubleEffet Then
                    Cube_MiseAJour()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets an include filter on the clicked row element by passing False as the exclude flag to
    ''' the shared row-axis routine.
    ''' </summary>
    Private Sub MenuContextuel_Action_Poser_Filtre_Inclure_RowAxis(ByVal sender As Object, ByVal e As System.EventArgs)

        MenuContextuel_Action_Poser_Filtre_RowAxis(sender, False)

    End Sub

    ''' <summary>
    ''' Sets an exclude filter on the same element by passing True.
    ''' </summary>
    Private Sub MenuContextuel_Action_Poser_Filtre_Exclure_RowAxis(ByVal sender As Object, ByVal e As System.EventArgs)

        MenuContextuel_Action_Poser_Filtre_RowAxis(sender, True)

    End Sub

#End Region

End Class
