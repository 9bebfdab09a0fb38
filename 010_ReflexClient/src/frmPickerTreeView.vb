''' <summary>
''' Shows a modal tree picker from which the user picks one cube category, time axis or list field
''' and gets back its code and label. The caller fills the public data tables, sets _Contexte, the
''' excluded names and the code to preselect, then calls Formulaire_Configurer before showing the
''' form. Formulaire_Configurer builds the tree through the recursive loaders, and the first
''' activation selects the starting node. Leaf nodes carry an empty Tag and group nodes carry
''' "groupe", so AfterSelect, the OK path and Codes_Valider_Selection all use Tag to decide what may
''' be chosen. A valid choice writes _Code_Choisi and _Libelle_Choisi and ends with DialogResult.OK;
''' Escape or Close ends with Abort.
''' </summary>
Public Class frmPickerTreeView
    Inherits System.Windows.Forms.Form

#Region "Propriétés"

    ''' <summary>
    ''' Formulaire_Configurer tests only for 0, so any other value, not just 1, loads the list
    ''' fields.
    ''' </summary>
    Public _Contexte As Integer 'contexte : 0 contexte cube de donnée ; 1 : contexte liste
    Public _dt_Cat As StorageArea.dsCubeConfig.dtCubeCategorieDataTable
    Public _dt_Cat_Groupe As StorageArea.dsCubeSchema.dtCubeGroupeDataTable
    Public _dt_AxeTemporel As StorageArea.dsCubeConfig.dtCubeAxeTemporelDataTable
    Public _dt_Champ As StorageArea.dsListeConfig.dtListeChampDataTable
    Public _dt_Champ_Groupe As StorageArea.dsListeConfig.dtListeGroupeDataTable
    ''' <summary>
    ''' Field names in this list are left out of the tree in both contexts, matched against
    ''' FieldName with ArrayList.Contains.
    ''' </summary>
    Public _tab_Cat_Tabou As New ArrayList

    ''' <summary>
    ''' On entry this holds the code to preselect. After OK it holds the chosen node's Name, which
    ''' is "?" for the "None" entry.
    ''' </summary>
    Public _Code_Choisi As String = ""
    Public _Libelle_Choisi As String = ""
    Public _Ajouter As Boolean = False

    ''' <summary>
    ''' Keeps the preselection in Activated to the first activation, so coming back to the form does
    ''' not undo what the user selected.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New ToolTip
    Private _CurrentRowSelected As Integer = -1

    ''' <summary>
    ''' Keeps the caller's code, because Formulaire_Configurer clears _Code_Choisi before the form
    ''' is shown.
    ''' </summary>
    Private _Code_Origine As String = ""

#End Region

#Region "Constructeur"

    Public Sub New()
        Me.InitializeComponent()
        Formulaire_Initialiser()
    End Sub

#End Region

#Region "Méthodes Privées"
    Private Sub Formulaire_Initialiser()

        Me._ToolTip.AutoPopDelay = 2000
        Me._ToolTip.InitialDelay = 1000
        Me._ToolTip.ReshowDelay = 500
        Me._ToolTip.ShowAlways = True

        Formulaire_Localiser()

    End Sub
#End Region

#Region "Méthodes Publiques"

#Region "Méthode Add"

#End Region

#Region "Méthodes Update"
    ''' <summary>
    ''' All public fields must be set first, since the loaders read the tables and the excluded list
    ''' here.
    ''' </summary>
    Public Sub Formulaire_Configurer() 'Setup Form Parameters

        ' Moves the form back inside the working area, e.g. Left 1800, Width 300 on an area ending
        ' at 1920 gives Left 1620.
        Dim ClientRect As Rectangle = Screen.GetWorkingArea(MyBase.Location)


        'Check that form is on screen.
        If MyBase.Left + MyBase.Width > ClientRect.Right Then
            MyBase.Left = ClientRect.Right - MyBase.Width
        End If

        If MyBase.Top + MyBase.Height > ClientRect.Bottom Then
            MyBase.Top = ClientRect.Bottom - MyBase.Height
        End If

        Me._Code_Origine = Me._Code_Choisi

        ' The "None" entry has key "?" and an empty Tag, so it counts as a selectable leaf like
        ' the others.
        tvw_ListeCodes.Nodes.Add("?", "< " & [Global].g_Local.GetText("_#0677", "Aucune") & " >").Tag = ""
        Select Case Me._Contexte
            Case 0
                Me.Cat_Charger_Groupe(Me.tvw_ListeCodes.Nodes, "")
                Me.Cat_Charger_Axes_Temporels()
            Case Else
                Me.Champ_Charger_Groupe(Me.tvw_ListeCodes.Nodes, "")
        End Select
        Me.tvw_ListeCodes.ExpandAll()
        ' Cleared so that Abort leaves an empty result. Only Codes_Valider_Selection sets these
        ' again.
        Me._Code_Choisi = ""
        Me._Libelle_Choisi = ""
        Me.btn_OK.Enabled = False


    End Sub


#End Region


    Private Sub Formulaire_Localiser()
        Me.lbl_Titre.Text = [Global].g_Local.GetText("_#0684", "Liste des données")
        Me.btn_OK.Text = [Global].g_Local.GetText("_#0087", "Sélectionner")
        Me.btn_Annuler.Text = [Global].g_Local.GetText("_#0367", "Fermer")
    End Sub

#Region "Méthodes Delete"

#End Region

#Region "Evènements du formulaire"

    Private Sub frmPickerTreeView_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        Me.tvw_ListeCodes.Focus()
        ' The first activation selects the caller's code, or the "None" entry when it is not found.
        If Not Me._FormulaireCharge Then
            Me._FormulaireCharge = True
            ' Starts as an empty array, so the Length test below also works when there is no code
            ' to find.
            Dim l_Trouves() As TreeNode = New TreeNode() {}
            If Me._Code_Origine.Length > 0 Then
                ' Find matches node keys (the Name given to Nodes.Add) at every depth, and the
                ' first match wins.
                l_Trouves = Me.tvw_ListeCodes.Nodes.Find(Me._Code_Origine, True)
            End If
            If l_Trouves.Length > 0 Then
                Me.tvw_ListeCodes.SelectedNode = l_Trouves(0)
            Else
                Me.tvw_ListeCodes.SelectedNode = Me.tvw_ListeCodes.Nodes(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape on the form gives Abort, which closes a modal dialog.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub

#End Region 'Form Events

    ''' <summary>
    ''' Builds one tree level recursively. Subgroups whose parent equals p_GroupName come first,
    ''' ordered by position, then the filterable categories of that group. The root call passes "",
    ''' which isnull(...,'') matches to rows with no parent or group. Quotes are doubled to keep the
    ''' Select filter literal valid. A group that ends up with no children after its recursive call
    ''' is removed, so empty branches never show. Categories named "Date-…" are skipped.
    ''' </summary>
    Private Sub Cat_Charger_Groupe(ByVal p_ColNodes As System.Windows.Forms.TreeNodeCollection, ByVal p_GroupName As String)
        Dim l_GroupeNode As TreeNode
        Dim l_CategorieRow As StorageArea.dsCubeConfig.dtCubeCategorieRow
        Dim l_GroupeRow As StorageArea.dsCubeSchema.dtCubeGroupeRow
        Dim l_tab_Groupes() As StorageArea.dsCubeSchema.dtCubeGroupeRow
        Dim l_tab_Categories() As StorageArea.dsCubeConfig.dtCubeCategorieRow

        l_tab_Groupes = Me._dt_Cat_Groupe.Select("isnull(parentname,'')='" & Replace(p_GroupName, "'", "''") & "'", "position")
        l_tab_Categories = Me._dt_Cat.Select("isnull(groupname,'')='" & Replace(p_GroupName, "'", "''") & "' AND IsFilterable=True", "position")

        For Each l_GroupeRow In l_tab_Groupes
            l_GroupeNode = p_ColNodes.Add(l_GroupeRow.GroupName, l_GroupeRow.LongName)
            l_GroupeNode.Tag = "groupe"
            Me.Cat_Charger_Groupe(l_GroupeNode.Nodes, l_GroupeRow.GroupName)
            If l_GroupeNode.Nodes.Count = 0 Then
                p_ColNodes.Remove(l_GroupeNode)
            End If
        Next

        For Each l_CategorieRow In l_tab_Categories
            If Not l_CategorieRow.FieldName.StartsWith("Date-") AndAlso Not Me._tab_Cat_Tabou.Contains(l_CategorieRow.FieldName) Then
                l_GroupeNode = p_ColNodes.Add(l_CategorieRow.FieldName, l_CategorieRow.LongName)
                l_GroupeNode.Tag = ""
            End If
        Next

    End Sub

    ''' <summary>
    ''' Puts every time axis not in the excluded list under one fixed group node keyed
    ''' "axetemporel", added after the category groups.
    ''' </summary>
    Private Sub Cat_Charger_Axes_Temporels()
        Dim l_AxesNode As TreeNode
        Dim l_AxeTemporelNode As TreeNode
        Dim l_row As StorageArea.dsCubeConfig.dtCubeAxeTemporelRow

        l_AxesNode = Me.tvw_ListeCodes.Nodes.Add("axetemporel", [Global].g_Local.GetText("_#0622", "Axes des temps"))
        l_AxesNode.Tag = "groupe"

        For Each l_row In Me._dt_AxeTemporel.Rows
            If Not Me._tab_Cat_Tabou.Contains(l_row.FieldName) Then
                l_AxeTemporelNode = l_AxesNode.Nodes.Add(l_row.FieldName, l_row.DisplayName)
                l_AxeTemporelNode.Tag = ""
            End If
        Next

    End Sub


    ''' <summary>
    ''' Same recursive build as Cat_Charger_Groupe, but over the list tables. It keeps fields with
    ''' FilterEnabled, orders them by PickerPosition and has no "Date-" filter.
    ''' </summary>
    Private Sub Champ_Charger_Groupe(ByVal p_ColNodes As System.Windows.Forms.TreeNodeCollection, ByVal p_GroupName As String)
        Dim l_GroupeNode As TreeNode
        Dim l_ChampRow As StorageArea.dsListeConfig.dtListeChampRow
        Dim l_GroupeRow As StorageArea.dsListeConfig.dtListeGroupeRow
        Dim l_tab_Groupes() As StorageArea.dsListeConfig.dtListeGroupeRow
        Dim l_tab_Champs() As StorageArea.dsListeConfig.dtListeChampRow

        l_tab_Groupes = Me._dt_Champ_Groupe.Select("isnull(parentname,'')='" & Replace(p_GroupName, "'", "''") & "'", "position")
        l_tab_Champs = Me._dt_Champ.Select("isnull(groupname,'')='" & Replace(p_GroupName, "'", "''") & "' AND FilterEnabled=True", "PickerPosition")

        For Each l_GroupeRow In l_tab_Groupes
            l_GroupeNode = p_ColNodes.Add(l_GroupeRow.GroupName, l_GroupeRow.LongName)
            l_GroupeNode.Tag = "groupe"
            Me.Champ_Charger_Groupe(l_GroupeNode.Nodes, l_GroupeRow.GroupName)
            If l_GroupeNode.Nodes.Count = 0 Then
                p_ColNodes.Remove(l_GroupeNode)
            End If
        Next

        For Each l_ChampRow In l_tab_Champs
            If Not Me._tab_Cat_Tabou.Contains(l_ChampRow.FieldName) Then
                l_GroupeNode = p_ColNodes.Add(l_ChampRow.FieldName, l_ChampRow.LongName)
                l_GroupeNode.Tag = ""
            End If
        Next

    End Sub

    ''' <summary>
    ''' Accepts only a selected node with an empty Tag and copies its key and text into the result
    ''' fields. Group nodes, tagged "groupe", are rejected.
    ''' </summary>
    Private Function Codes_Valider_Selection() As Boolean
        If Me.tvw_ListeCodes.SelectedNode Is Nothing Then
            Return False
        ElseIf Me.tvw_ListeCodes.SelectedNode.Tag.length > 0 Then
            Return False
        Else
            Me._Code_Choisi = Me.tvw_ListeCodes.SelectedNode.Name
            Me._Libelle_Choisi = Me.tvw_ListeCodes.SelectedNode.Text
            Return True
        End If

    End Function

#End Region ' Méthodes Privées

#Region " Event Handlers "

    ''' <summary>
    ''' Keeps OK in step with the Tag rule in Codes_Valider_Selection, so OK is enabled only on a
    ''' leaf.
    ''' </summary>
    Private Sub tvw_ListeCodes_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvw_ListeCodes.AfterSelect
        If e.Node.Tag.length = 0 Then
            Me.btn_OK.Enabled = True
        Else
            Me.btn_OK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A double-click goes through the same check as OK, so double-clicking a group does not close
    ''' the form.
    ''' </summary>
    Private Sub tvw_ListeCodes_NodeMouseDoubleClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvw_ListeCodes.NodeMouseDoubleClick
        Me.btn_OK_Click(Me, New System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter and Escape in the tree act as the OK and Close buttons.
    ''' </summary>
    Private Sub tvw_listecodes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvw_ListeCodes.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.btn_Annuler_Click(Me, New EventArgs)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.btn_OK_Click(Me, New EventArgs)
        End If

    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        If Me.Codes_Valider_Selection() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Sets Abort before closing, so closing this way never returns OK.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
#End Region 'Evènement

End Class
