Imports ReflexClient.AppLayer
Imports VSDoc7
Imports VSKernel9
Imports System.Data.SqlClient
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsCubeConfig
Imports System.Resources

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region "Déclarations"

    '----------------------------------
    ' Déclarations de la base de métier
    '----------------------------------
    ' Déclarer une variable qui va contenir le "composant métier" appelé par "claAppGeneraleCubeAbstract" pour cette application.

    '--------------------------------------------------------------------
    ' Déclarations de la couche intermédiaire ou couche métier appliquée
    '--------------------------------------------------------------------
    ' Déclarer une variable qui va contenir la classe windows spécialisée (e.g. Devis et Factures) instanciée dans l'application,
    ' qui n'est pas une instance de "winAppGeneraleCubeAbstract".

#End Region 'Déclarations

#Region "Variables globales au formulaire"

#End Region

#Region "Contrôles"

#End Region

#Region "Cube - Config : Code spécifique au dépend de 'COMPTA', 'DEVIS', 'IMMOS'"

#Region "Basculer & Réactualiser les libellés : 'Période', 'Exercice'"

    Public Sub Cube_Basculer_Noms_Annee_Exercice()
        '------------------------------------------------------------------------------
        ' Purpose : - Si le site passe de année calendaire à année d'exercice,
        '             et vice versa, rafraichissement de tous les intitulés de dates.
        ' Note    : - Cette fonction est à l'évidence liée au dépendant,
        '             car elle dépend de codes spécifiques du dépendant (e.g. période, exercice).
        '------------------------------------------------------------------------------
        ' Arguments : None
        ' Returns   : Nothing
        '------------------------------------------------------------------------------

        '----------------
        'Any Modifications?
        '----------------
        If _App_Cube.Exercice_Mois = _Win_Cube._Config_Exercice_Mois Then Return

        ' The new month is stored before any relabelling, so the calls below run with it already
        ' set, and a repeated call with the same setting returns at the check above.
        _App_Cube.Exercice_Mois = _Win_Cube._Config_Exercice_Mois

        '--------------------------------------------------------------------
        'Renommer les catégories dont le FieldName commence par "Date-"
        '--------------------------------------------------------------------
        For Each dr_Categorie As dsCubeConfig.dtCubeCategorieRow In _dt_CatRef.Rows
            ' Only categories whose FieldName starts with "Date-" get a new caption; the others
            ' keep their LongName. The prefix test is case-sensitive.
            If dr_Categorie.FieldName.StartsWith("Date-") Then
                dr_Categorie.LongName = _App_Cube.Get_Libelle_Categorie(dr_Categorie.FieldName)
            End If
        Next dr_Categorie
        ' The available categories are rows of a separate table, so they are renamed in their own
        ' loop as well as in _dt_CatRef.
        For Each dr_Categorie As dsCubeConfig.dtCubeCategorieRow In _dt_CatDispo.Rows
            If dr_Categorie.FieldName.StartsWith("Date-") Then
                dr_Categorie.LongName = _App_Cube.Get_Libelle_Categorie(dr_Categorie.FieldName)
            End If
        Next dr_Categorie

        '--------------------------------------------------------------------
        'Renommer les catégories dans le treeview des catégories disponibles
        '--------------------------------------------------------------------
        Construction_Renommer_Treeview_Categories(tvw_Disponible.Nodes)

        '--------------------------------------------------------------------
        'Renommer les libellés de la combo des "périodes"
        '--------------------------------------------------------------------
        Formulaire_Charger_Combo_Periode()

        '--------------------------------------------------------------------
        'Mettre à jour les libellés des 'Pan_Col' et 'Pan_Row'
        '--------------------------------------------------------------------
        If (Me.lbl_FieldName_C0.Text.Length > 0) Then
            ' A non-empty label means a category is placed on this pane, and the pane's Tag must
            ' then hold a FieldName present in _dt_CatRef. This runs after the _dt_CatRef loop so
            ' that the caption read here is already renamed. Empty panes are skipped and their Tag
            ' is not read.
            Me.lbl_FieldName_C0.Text = _dt_CatRef.FindByFieldName(pan_C0.Tag.ToString).LongName
        End If
        If (Me.lbl_FieldName_C1.Text.Length > 0) Then
            Me.lbl_FieldName_C1.Text = _dt_CatRef.FindByFieldName(pan_C1.Tag.ToString).LongName
        End If
        If (Me.lbl_FieldName_C2.Text.Length > 0) Then
            Me.lbl_FieldName_C2.Text = _dt_CatRef.FindByFieldName(pan_C2.Tag.ToString).LongName
        End If
        If (Me.lbl_FieldName_R0.Text.Length > 0) Then
            Me.lbl_FieldName_R0.Text = _dt_CatRef.FindByFieldName(pan_R0.Tag.ToString).LongName
        End If
        If (Me.lbl_FieldName_R1.Text.Length > 0) Then
            Me.lbl_FieldName_R1.Text = _dt_CatRef.FindByFieldName(pan_R1.Tag.ToString).LongName
        End If
        If (Me.lbl_FieldName_R2.Text.Length > 0) Then
            Me.lbl_FieldName_R2.Text = _dt_CatRef.FindByFieldName(pan_R2.Tag.ToString).LongName
        End If

        '-- Mettre à jour les intitulés des mesures
        _App_Cube.Mesure_Remplacer_MotsCles_Table(_dt_MesureRef)
        ' Each measure table holds its own rows, so the keyword replacement runs on all three and
        ' none is left with old captions.
        _App_Cube.Mesure_Remplacer_MotsCles_Table(_dt_MesureDispo)
        _App_Cube.Mesure_Remplacer_MotsCles_Table(_dt_MesureSelect)

    End Sub

#End Region 'Basculer : 'Période', 'Exercice'

#End Region 'Cube - Config : Code Spécifique / Compta, Devis, Immos

#Region "Flags : 'IsFiltered'"

    ''' <summary>
    ''' Marks the category as filtered when it exists in _dt_CatRef and is filterable. Otherwise
    ''' nothing changes. IsFiltered is only ever set to True here and is never cleared.
    ''' </summary>
    Private Sub Cube_Basculer_Flag_IsFiltered(ByVal p_Cat As String, ByVal p_FilterText As String, ByVal p_ContainsOneValue As Boolean)
        '------------------------------------------------------------------------------
        ' Arguments : 1. p_Cat As String                : FieldName de la catégorie
        '             2. p_FilterText As String         : Texte du filtre
        '             3. p_ContainsOneValue As Boolean  : Le filtre ne contient qu'une valeur
        '------------------------------------------------------------------------------

        '----------------
        'Trouver la catégorie (via son 'FieldName')
        '----------------
        Dim dr_Cat As dsCubeConfig.dtCubeCategorieRow = CType(_dt_CatRef.Rows.Find(p_Cat), dsCubeConfig.dtCubeCategorieRow)

        '----------------
        'Définir le statut de filtre
        '----------------
        '-- "dr_Cat.IsFilterable" = True, seulement si signature de filtre a changé
        If (dr_Cat IsNot Nothing) AndAlso (dr_Cat.IsFilterable) Then
            '-- Mettre à jour le statut 'Filtrée'
            dr_Cat.IsFiltered = True
            ' This is updated on every qualifying call, even when the filter text is unchanged.
            dr_Cat.FilterContainsOneValue = p_ContainsOneValue
            '-- Déclarer catégorie 'Filtrable' (changement de la signature du Fitre) ...
            If String.IsNullOrEmpty(dr_Cat.AutoFilterNew) Then
                '...seulement pour changement de filtre qui fait suite à la saisie de filtre dans les "Category_Cell"
                ' (le filtre est remonté au niveau "_App_Cube.dr_Notification")
                dr_Cat.AutoFilterOld = ""
            ElseIf dr_Cat.AutoFilterNew <> p_FilterText Then
                ' (le filtre est remonté au niveau "_App_Cube.dr_Notification")
                dr_Cat.AutoFilterNew = ""
                ' When AutoFilterNew is set but differs from p_FilterText, both values are
                ' cleared. When AutoFilterNew equals p_FilterText, both values are kept as they
                ' are.
                dr_Cat.AutoFilterOld = ""
            End If
        End If

    End Sub

#End Region 'Flags : 'IsFiltered'

End Class
