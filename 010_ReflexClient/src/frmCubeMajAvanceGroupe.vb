' Shows a cube's measure groups and measures as a tree with two fixed branches, "mes" and
' "mesgen", where specific groups are added, renamed, deleted and reordered and specific items are
' moved. Formulaire_Configurer must run first: it loads the group and measure tables from the cube
' object and builds the tree. Each node's ImageIndex encodes its kind and drives every edit rule,
' and its Tag holds the sort position. Closing other than by Escape or Annuler writes the tree
' back into both tables for the cube object to memorize. In picker mode, OK also returns a group
' through Picker_GroupName.
Imports CalreVo.Kernel
Imports CalreVo.DataQuery
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class frmCubeMajAvanceGroupe
    Private _Id_Env As Integer = 0

    Private _oBag As claBag
    ''' <summary>
    ''' Cube object that supplies the group and measure tables and memorizes their positions on
    ''' save.
    ''' </summary>
    Private _App_cube As claAppCubeAbstract
    Private _TypeCube As eTypeCube

    ''' <summary>
    ''' Set by Formulaire_Configurer. When True, OK must end on a group of the branch named by
    ''' _Picker_Branche, and a double-click can trigger OK.
    ''' </summary>
    Private _Mode_Picker As Boolean = False
    Private _Picker_Generique As Boolean = False
    ''' <summary>
    ''' Group name the caller may preset before Formulaire_Configurer. It is used to select and open
    ''' that group while loading, and it is overwritten with the chosen group on a valid picker OK.
    ''' </summary>
    Private _Picker_GroupName As String = ""
    ''' <summary>
    ''' Root key "mes" or "mesgen", derived from Picker_Generique inside Formulaire_Configurer.
    ''' </summary>
    Private _Picker_Branche As String = ""

    ''' <summary>
    ''' Group rows loaded from schema and registry. New groups are added here and deleted ones
    ''' marked here, and Groupe_Data_Enregistrer_Nodes writes tree positions, parents and names back
    ''' into it.
    ''' </summary>
    Private _dt_Groupe As dsMesureConfig.dtGroupeDataTable
    ''' <summary>
    ''' Measure rows of the cube. On save, only PositionDispo and GroupName of specific measures are
    ''' rewritten.
    ''' </summary>
    Private _dt_Mesure As dsCubeConfig.dtCubeMesureDataTable

    ''' <summary>
    ''' The two root nodes. Their Tag strings "1" and "2" become the starting positions of their
    ''' branch's specific groups (1, 2) and measures (10000, 20000) when saving.
    ''' </summary>
    Private _Node_mes As TreeNode
    Private _Node_mesgen As TreeNode

    ''' <summary>
    ''' Key prefixes for new specific groups, to which Groupe_Get_New_Index and
    ''' Groupe_Saisie_Nouveau append the group index.
    ''' </summary>
    Private _RacineGroupe_Generique As String
    Private _RacineGroupe_Typee As String

    Private _FormulaireCharge As Boolean = False

    ''' <summary>
    ''' Set once the tree has been written back; OnClosing turns it into DialogResult.OK.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False

    ''' <summary>
    ''' _Btn_OK_clic marks a close from OK. _Btn_Escape_clic marks a close from Escape or Annuler,
    ''' which OnClosing answers with Abort and no save.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    Private _oVSCtlManager As VSCtlManager = New VSCtlManager()

    Public Property Picker_GroupName() As String
        Get
            Return _Picker_GroupName
        End Get
        Set(ByVal Value As String)
            _Picker_GroupName = Value
        End Set
    End Property
    Public Property Picker_Generique() As Boolean
        Get
            Return _Picker_Generique
        End Get
        Set(ByVal Value As Boolean)
            _Picker_Generique = Value
        End Set
    End Property
    ''' <summary>
    ''' Image list indexes that double as node kinds: standard and specific groups collapsed (0, 1)
    ''' and expanded (2, 3), then standard and specific measures (4, 5). Measures must stay the
    ''' highest values, as tested by ImageIndex &gt;= _cIndex_Mesure_Std.
    ''' </summary>
    Private Const _cIndex_Groupe_Std_Reduit As Integer = 0
    Private Const _cIndex_Groupe_Spe_Reduit As Integer = 1
    Private Const _cIndex_Groupe_Std_Deploye As Integer = 2
    Private Const _cIndex_Groupe_Spe_Deploye As Integer = 3
    Private Const _cIndex_Mesure_Std As Integer = 4
    Private Const _cIndex_Mesure_Spe As Integer = 5

    '
    Public Sub New()

        ' Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()
        ' Only menus and the node sorter are set up here; the data arrives later through
        ' Formulaire_Configurer.
        Formulaire_Initialiser()

    End Sub

    '----------------------------------------------------------------
    ' Traitement des touches
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
        End Select

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' The flag makes OnClosing return Abort before any write-back, so Escape closes without
        ' saving.
        Select Case e.KeyCode
            Case Keys.Escape
                _Btn_Escape_clic = True
                Me.Close()
        End Select

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Any other close, including OK and the window's close box, goes through saving.
        If _Btn_Escape_clic Then
            DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        End If

        ' The argument is True unless OK was clicked. If saving reports failure, the close is
        ' cancelled and the OK flag reset.
        If Groupe_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            DialogResult = IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Abort)
        Else
            _Btn_OK_clic = False
            e.Cancel = True
        End If

    End Sub

#Region "Initialisation formulaire"
    Private Sub Formulaire_Initialiser()

        Formulaire_Initialiser_Menus()
        ' Every tvw_Groupe.Sort call in this form uses this sorter.
        tvw_Groupe.TreeViewNodeSorter = New frmCubeMajAvanceGroupe_NodeSorter()

    End Sub
    Private Sub Formulaire_Initialiser_Menus()

        pop_ts_nouveauGroupe.Image = resImages.creer
        pop_ts_ModifierGroupe.Image = resImages.modifier
        pop_ts_SupprimerGroupe.Image = resImages.supprimer

    End Sub

#End Region

#Region "Menus Localisation"

    Private Sub Formulaire_Localiser()

        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")

        lbl_ts_Groupe_Titre.Text = g_Local.GetText("_#1258", "Groupes de mesures")
        btn_ts_Groupe_Nouveau.ToolTipText = g_Local.GetText("_#0073", "Nouveau groupe")
        btn_ts_Groupe_Modifier.ToolTipText = g_Local.GetText("_#1259", "Modifier le nom du groupe")
        btn_ts_Groupe_Supprimer.ToolTipText = g_Local.GetText("_#1260", "Supprimer le groupe")
        ' The "&" prefix makes the first letter of each popup item its keyboard mnemonic.
        pop_ts_nouveauGroupe.Text = "&" + btn_ts_Groupe_Nouveau.ToolTipText
        pop_ts_ModifierGroupe.Text = "&" + btn_ts_Groupe_Modifier.ToolTipText
        pop_ts_SupprimerGroupe.Text = "&" + btn_ts_Groupe_Supprimer.ToolTipText

    End Sub

#End Region

    Public Sub Formulaire_Configurer(ByVal p_oBag As claBag, ByRef p_AppCube As claAppCubeAbstract, ByVal p_Mode_Picker As Boolean)

        _oBag = p_oBag
        _Mode_Picker = p_Mode_Picker

        _App_cube = p_AppCube
        _TypeCube = p_AppCube.Info.TypeCube

        Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#1261", "Organisation des groupes de mesures du cube %1", _App_cube.Info.NomCube)

        ' Computed here from Picker_Generique, so the caller must set that property before calling
        ' this method.
        _Picker_Branche = IIf(_Picker_Generique, "mesgen", "mes")

        With _oBag
            ' Example: with Id_Env 3 and abbreviation "VT", the prefixes are
            ' "env_3_groupe_gen_spe" and "env_3_groupe_typ_spe_VT".
            Dim RacinePref As String = "env_" & .UserProfile.Id_Env & "_"

            _RacineGroupe_Generique = RacinePref & _
                                      "groupe_gen_spe"

            _RacineGroupe_Typee = RacinePref & _
                               "groupe_typ_spe_" & _App_cube.Info.Abreviation

        End With

        _dt_Groupe = New dsMesureConfig.dtGroupeDataTable()
        ' Standard groups come from the schema first. Registry-stored groups are then added in two
        ' passes, one for each flag value, and the tree is built only after all three loads.
        _App_cube.Groupe_Config_Charger_Standard_Depuis_Schema(_dt_Groupe)
        _App_cube.Groupe_Config_Charger_Depuis_Registre(_dt_Groupe, True)
        _App_cube.Groupe_Config_Charger_Depuis_Registre(_dt_Groupe, False)

        _dt_Mesure = _App_cube.Get_table_Mesure(True)

        Groupe_Charger_Treeview()

        tvw_Groupe.Select()

        ' Loading alone does not count as a saved edit.
        _SaisieEnregistree = False
    End Sub


    Private Sub Formulaire_Picker_OK()
        _Btn_OK_clic = True
        If _Mode_Picker Then

            ' With no selection or with a measure selected, the form closes and Picker_GroupName
            ' keeps its previous value.
            If tvw_Groupe.SelectedNode Is Nothing _
                OrElse tvw_Groupe.SelectedNode.ImageIndex = _cIndex_Mesure_Std _
                OrElse tvw_Groupe.SelectedNode.ImageIndex = _cIndex_Mesure_Spe Then
                Me.Close()
            Else

                'Verifier la branche
                If tvw_Groupe.SelectedNode.Level = 0 _
                    OrElse Node_Get_Branche(tvw_Groupe.SelectedNode) <> _Picker_Branche Then
                    Dim sBranche As String
                    If _Picker_Branche = "mesgen" Then
                        sBranche = g_Local.GetText("_#1262", "Mesures agrégées génériques")
                    Else
                        sBranche = g_Local.GetText("_#1263", "Mesures du cube")
                    End If
                    MessageBox.Show(g_Local.GetText("_#1264", "Le groupe doit être situé dans la branche '%1'", sBranche))

                Else

                    ' The node's Name is the group key, set from GroupName when the tree was
                    ' built.
                    _Picker_GroupName = tvw_Groupe.SelectedNode.Name
                    Me.Close()

                End If
            End If
        Else
            ' Outside picker mode, OK just closes, and OnClosing saves.
            Me.Close()
        End If

    End Sub


    '--------------------------------------------------------------------------------
    'Charger les données du formulaire
#Region "Charger les données"
    Private Sub Groupe_Charger_Treeview()

        tvw_Groupe.SuspendLayout()

        ' The root keys "mes" and "mesgen" are the parent names stored in top-level group and
        ' measure rows, so the recursive load starts from them. Roots get standard-group images,
        ' so they cannot be renamed, deleted or dragged.
        _Node_mes = tvw_Groupe.Nodes.Add("mes", g_Local.GetText("_#1263", "Mesures du cube"))
        _Node_mes.Tag = "1"
        _Node_mes.Expand()
        _Node_mes.ImageIndex = _cIndex_Groupe_Std_Deploye
        _Node_mes.SelectedImageIndex = _cIndex_Groupe_Std_Deploye
        Groupe_Charger_Treeview_Groupe(_Node_mes.Nodes, "mes")

        _Node_mesgen = tvw_Groupe.Nodes.Add("mesgen", g_Local.GetText("_#1262", "Mesures agrégées génériques"))
        _Node_mesgen.Tag = "2"
        _Node_mesgen.Expand()
        _Node_mesgen.ImageIndex = _cIndex_Groupe_Std_Deploye
        _Node_mesgen.SelectedImageIndex = _cIndex_Groupe_Std_Deploye
        Groupe_Charger_Treeview_Groupe(_Node_mesgen.Nodes, "mesgen")

        ' Siblings are ordered by the sorter once the whole tree exists.
        tvw_Groupe.Sort()

        tvw_Groupe.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Adds the child groups, recursively, and then the measures whose parent key is p_GroupName.
    ''' It returns True when the caller should open this group: when one of its direct child groups
    ''' is the preset picker group, or when it holds no measures of its own. Example: with picker
    ''' group C under B under A, the call for B returns True so B opens. The call for A only sees B,
    ''' so A opens only if it has no measures.
    ''' </summary>
    Private Function Groupe_Charger_Treeview_Groupe(ByVal p_ColNodes As TreeNodeCollection, ByVal p_GroupName As String) As Boolean

        Dim newNode As TreeNode
        Dim rowMesure As dsCubeConfig.dtCubeMesureRow
        Dim rowGroupe As dsMesureConfig.dtGroupeRow
        Dim rowsMesure() As dsCubeConfig.dtCubeMesureRow
        Dim rowsGroupe() As dsMesureConfig.dtGroupeRow
        Dim bFilsVide, bGroupSelectionne As Boolean

        ' Through isnull, rows with an empty parent or group name compare as ''. Results come back
        ' ordered by position, so the tree starts in stored order.
        bGroupSelectionne = False

        'Selectionner les groupes
        rowsGroupe = _dt_Groupe.Select("isnull(parentname,'')='" & p_GroupName & "'", "position")

        'Selectionner les mesures niveau 0
        rowsMesure = _dt_Mesure.Select("isnull(groupname,'')='" & p_GroupName & "'", "PositionDispo")

        For Each rowGroupe In rowsGroupe
            newNode = p_ColNodes.Add(rowGroupe.GroupName, rowGroupe.LongName)
            ' Tag carries the stored position that the sorter and later saves work from.
            newNode.Tag = rowGroupe.Position

            ' Children are built before this node's state is decided, because the decision uses
            ' their result.
            bFilsVide = Groupe_Charger_Treeview_Groupe(newNode.Nodes, rowGroupe.GroupName)

            'Selectionner le level 0 en premier
            If rowGroupe.GroupName = _Picker_GroupName Then
                Me.tvw_Groupe.SelectedNode = newNode
                bGroupSelectionne = True
            End If

            'Deplier les groupes niveau zero toujours
            'Deplier les groupes de la branche et selectionner le groupe concerne
            If bFilsVide OrElse rowGroupe.GroupName = "mes_div" OrElse rowGroupe.GroupName = "mesgen_div" OrElse rowGroupe.GroupName = _Picker_GroupName Then
                ' The group is opened when the child call asked for it, for the groups mes_div and
                ' mesgen_div, or for the preset group. The image pair follows the state.
                newNode.Expand()
                newNode.ImageIndex = IIf(rowGroupe.Standard, _cIndex_Groupe_Std_Deploye, _cIndex_Groupe_Spe_Deploye)
            Else
                newNode.Collapse()
                newNode.ImageIndex = IIf(rowGroupe.Standard, _cIndex_Groupe_Std_Reduit, _cIndex_Groupe_Spe_Reduit)
            End If

            newNode.SelectedImageIndex = newNode.ImageIndex
        Next

        'Ajouter les mesures
        For Each rowMesure In rowsMesure

            newNode = p_ColNodes.Add(rowMesure.FieldName, rowMesure.LongName)
            ' Measures keep PositionDispo as Tag and show their field name as tooltip.
            newNode.Tag = rowMesure.PositionDispo
            newNode.ImageIndex = IIf(rowMesure.Standard, _cIndex_Mesure_Std, _cIndex_Mesure_Spe)
            newNode.SelectedImageIndex = newNode.ImageIndex
            newNode.ToolTipText = rowMesure.FieldName

        Next

        ' Only direct children count here, so a preset grandchild does not force this group open.
        If bGroupSelectionne Then Return True

        'Simplifer la vue
        Return (rowsMesure.Length = 0)

    End Function

#End Region

#Region "Sauvegarder les données"

    ''' <summary>
    ''' Sauvegarder la saisie formulaire si nécessaire
    ''' 
    ''' </summary>
    ''' <param name="p_Confirmer"></param>
    ''' <returns>
    ''' True: Si la saisie à été enregistrée ou si l'utilisateur confirme ne pas sauvegarder la saisie
    ''' False: Si la saisie n'est pas enregistrée et que l'utiliateur annule la fermeture du formulaire
    ''' </returns>
    ''' <remarks></remarks>
    Private Function Groupe_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        ' Both branches are walked before the tables are handed to the cube object, so it
        ' memorizes the positions, parents and names just rewritten from the tree. This path
        ' returns True.
        Groupe_Saisie_Enregistrer = True

        Groupe_Data_Enregistrer_Nodes(_Node_mes)
        Groupe_Data_Enregistrer_Nodes(_Node_mesgen)

        _App_cube.Memoriser_Position_Groupes(_dt_Groupe)
        _App_cube.Memoriser_Position_Mesures(_dt_Mesure)

        _SaisieEnregistree = True
        Exit Function

    End Function

    ''' <summary>
    ''' Creates a specific group under the selected group or root, in that node's branch, and opens
    ''' its label for renaming. Nothing happens with no selection or when a measure (image 4 or 5)
    ''' is selected.
    ''' </summary>
    Private Sub Groupe_Saisie_Nouveau()
        Dim newRow As dsMesureConfig.dtGroupeRow
        Dim newNode, parNode As TreeNode
        Dim branche As String

        Groupe_Saisie_Abandonner()

        If tvw_Groupe.SelectedNode Is Nothing Then Exit Sub

        parNode = tvw_Groupe.SelectedNode

        If parNode.ImageIndex >= _cIndex_Mesure_Std Then Exit Sub

        branche = Node_Get_Branche(parNode)

        newRow = _dt_Groupe.InitNewRow()

        With newRow

            ' Groups in mesgen are generic, and any other branch gets a typed group. Example:
            ' index 7 in mesgen gives GroupName "groupe_gen_spe_7" and RacineCle as the generic
            ' prefix followed by 7.
            If branche = "mesgen" Then
                .Generic = True
                .Index = Groupe_Get_New_Index(True)
                .GroupName = "groupe_gen_spe_" & .Index
                .RacineCle = _RacineGroupe_Generique & .Index
            Else
                .Generic = False
                .Index = Groupe_Get_New_Index(False)
                .GroupName = "groupe_typ_spe_" & .Index
                .RacineCle = _RacineGroupe_Typee & .Index
            End If

            .ParentName = parNode.Name
            .LongName = g_Local.GetText("_#0073", "Nouveau groupe")
            .Standard = False

            ' Position follows the last child's Tag, whatever that child's kind: a last child at
            ' 10003 gives 10004. Saving renumbers it anyway.
            If parNode.Nodes.Count = 0 Then
                .Position = 1
            Else
                .Position = Val(parNode.LastNode.Tag) + 1
            End If

        End With

        ' The row is added at once, so the group stays in the table even if the rename is
        ' cancelled; it takes the displayed text at save.
        _dt_Groupe.Rows.Add(newRow)

        newNode = parNode.Nodes.Add(newRow.GroupName, newRow.LongName)
        newNode.Tag = newRow.Position
        newNode.ImageIndex = _cIndex_Groupe_Spe_Deploye
        newNode.SelectedImageIndex = _cIndex_Groupe_Spe_Deploye

        tvw_Groupe.SelectedNode = newNode
        tvw_Groupe.SelectedNode.EnsureVisible()
        tvw_Groupe.LabelEdit = True
        ' LabelEdit is switched on only for this edit. AfterLabelEdit and Groupe_Saisie_Abandonner
        ' switch it off again.
        tvw_Groupe.SelectedNode.BeginEdit()

    End Sub

    ''' <summary>
    ''' Returns one more than the highest index among specific groups of the requested kind,
    ''' skipping any index whose key (prefix plus index) the table already reports. Example: max
    ''' index 4 with the key ending in 5 present gives 6. With no such group it returns 1 without
    ''' checking the key.
    ''' </summary>
    Private Function Groupe_Get_New_Index(ByVal p_Generic As Boolean) As Integer
        Dim Ind As Integer
        Dim oInd As Object
        Dim RacineCle As String

        If p_Generic Then
            oInd = _dt_Groupe.Compute("MAX(index)", "Standard=False AND Generic=True")
        Else
            oInd = _dt_Groupe.Compute("MAX(index)", "Standard=False AND Generic=False")
        End If

        If IsDBNull(oInd) Then Return 1

        Ind = CType(oInd, Integer)

        Do

            Ind += 1
            If p_Generic Then
                RacineCle = _RacineGroupe_Generique & Ind
            Else
                RacineCle = _RacineGroupe_Typee & Ind
            End If

        Loop Until Ind >= Integer.MaxValue OrElse Not _dt_Groupe.ExistsRacineCle(RacineCle)

        ' Reaching Integer.MaxValue shows a critical message and yields -1.
        If Ind >= Integer.MaxValue Then
            MsgBox("Internal Error - Groupe_Get_New_Index/Next Index = " & Ind, MsgBoxStyle.Critical, "")
            Ind = -1
        End If

        Return Ind

    End Function

    ''' <summary>
    ''' Only specific groups (image 1 or 3) can be renamed. Any edit in progress is cancelled first.
    ''' </summary>
    Private Sub Groupe_Saisie_Modifier()

        'Finir le changement de nom en cours
        Groupe_Saisie_Abandonner()

        If tvw_Groupe.SelectedNode Is Nothing _
            OrElse (tvw_Groupe.SelectedNode.ImageIndex <> _cIndex_Groupe_Spe_Deploye AndAlso tvw_Groupe.SelectedNode.ImageIndex <> _cIndex_Groupe_Spe_Reduit) _
        Then Exit Sub

        tvw_Groupe.LabelEdit = True
        tvw_Groupe.SelectedNode.BeginEdit()

    End Sub

    Private Sub Groupe_Saisie_Supprimer()

        'Finir le changement de nom en cours
        Groupe_Saisie_Abandonner()

        ' Only a specific group with no child nodes can be deleted; a group holding subgroups or
        ' measures is left alone.
        If tvw_Groupe.SelectedNode Is Nothing _
            OrElse (tvw_Groupe.SelectedNode.ImageIndex <> _cIndex_Groupe_Spe_Deploye AndAlso tvw_Groupe.SelectedNode.ImageIndex <> _cIndex_Groupe_Spe_Reduit) _
            OrElse tvw_Groupe.SelectedNode.Nodes.Count > 0 _
        Then Exit Sub

        ' The row is found by the node's Name, so it is marked deleted before the node leaves the
        ' tree.
        Groupe_Data_Supprimer_Node(tvw_Groupe.SelectedNode)
        tvw_Groupe.SelectedNode.Remove()
        tvw_Groupe.SelectedNode = Nothing

    End Sub

    ''' <summary>
    ''' EndEdit(True) drops the typed text, and LabelEdit is turned off so that clicking a label
    ''' does not start a new edit.
    ''' </summary>
    Private Sub Groupe_Saisie_Abandonner()

        If Not tvw_Groupe.SelectedNode Is Nothing _
            AndAlso tvw_Groupe.SelectedNode.IsEditing Then
            tvw_Groupe.SelectedNode.EndEdit(True)
            tvw_Groupe.LabelEdit = False
        End If

    End Sub

    ''' <summary>
    ''' Rewrites table rows from the order of p_ParentNode's children, recursing into every group.
    ''' Standard items act as anchors: a standard group resets the group counter to its stored
    ''' Position, and a standard measure resets the measure counter to its PositionDispo. Each
    ''' specific item that follows gets anchor + n, with n capped at 99. Before any anchor, groups
    ''' start from the parent's Tag and measures from Tag × 10000.
    ''' </summary>
    Private Sub Groupe_Data_Enregistrer_Nodes(ByVal p_ParentNode As TreeNode)

        Dim NodeCrt As TreeNode
        Dim rowGroupe As dsMesureConfig.dtGroupeRow
        Dim rowMesure As dsCubeConfig.dtCubeMesureRow
        Dim Pos_Debut_Groupe As Integer = Val(p_ParentNode.Tag)
        Dim Pos As Integer
        Dim nPos_Groupe As Integer = 0
        Dim Pos_Debut_Mesure As Integer = Val(p_ParentNode.Tag * 10000)
        Dim nPos_mesure As Integer = 0

        ' Example under root "mes" (Tag "1"): specific group S1 gets 2. Then come standard group G
        ' (Position 10), S2 at 11 and S3 at 12. A specific measure X before any anchor gets 10001.
        ' Then come standard measure M (10500) and Y at 10501.
        For Each NodeCrt In p_ParentNode.Nodes

            If NodeCrt.ImageIndex = _cIndex_Groupe_Std_Deploye _
                OrElse NodeCrt.ImageIndex = _cIndex_Groupe_Std_Reduit Then

                rowGroupe = _dt_Groupe.FindByGroupName(NodeCrt.Name)
                If Not rowGroupe Is Nothing Then
                    Pos_Debut_Groupe = rowGroupe.Position
                    nPos_Groupe = 0
                End If

                Groupe_Data_Enregistrer_Nodes(NodeCrt)

            ElseIf NodeCrt.ImageIndex = _cIndex_Groupe_Spe_Deploye _
                OrElse NodeCrt.ImageIndex = _cIndex_Groupe_Spe_Reduit Then

                rowGroupe = _dt_Groupe.FindByGroupName(NodeCrt.Name)

                If Not rowGroupe Is Nothing Then

                    If nPos_Groupe < 99 Then nPos_Groupe += 1
                    Pos = Pos_Debut_Groupe + nPos_Groupe

                    If rowGroupe.Position <> Pos Then rowGroupe.Position = Pos
                    ' A drag and drop move reaches the table here through ParentName, and a rename
                    ' through LongName.
                    If rowGroupe.ParentName <> p_ParentNode.Name Then rowGroupe.ParentName = p_ParentNode.Name
                    If rowGroupe.LongName <> NodeCrt.Text Then rowGroupe.LongName = NodeCrt.Text
                    ' The Tag is refreshed before recursing, so this group's own specific measures
                    ' start from the new Pos × 10000.
                    NodeCrt.Tag = Pos
                End If

                Groupe_Data_Enregistrer_Nodes(NodeCrt)

            ElseIf NodeCrt.ImageIndex = _cIndex_Mesure_Std Then

                rowMesure = _dt_Mesure.FindByFieldName(NodeCrt.Name)
                If Not rowMesure Is Nothing Then
                    ' A standard measure only serves as an anchor; its own row is not changed
                    ' here.
                    Pos_Debut_Mesure = rowMesure.PositionDispo
                    nPos_mesure = 0
                End If

            ElseIf NodeCrt.ImageIndex = _cIndex_Mesure_Spe Then

                rowMesure = _dt_Mesure.FindByFieldName(NodeCrt.Name)

                If Not rowMesure Is Nothing Then

                    If nPos_mesure < 99 Then nPos_mesure += 1
                    Pos = Pos_Debut_Mesure + nPos_mesure

                    If rowMesure.PositionDispo <> Pos Then rowMesure.PositionDispo = Pos
                    ' For a measure directly under a root, the parent node's Name is "mes" or
                    ' "mesgen".
                    If rowMesure.GroupName <> p_ParentNode.Name Then rowMesure.GroupName = p_ParentNode.Name

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' DataRow.Delete marks the row deleted, or drops it if it was newly added. A node with no
    ''' matching row is ignored.
    ''' </summary>
    Private Sub Groupe_Data_Supprimer_Node(ByVal p_Node As TreeNode)

        Dim rowGroupe As dsMesureConfig.dtGroupeRow
        rowGroupe = _dt_Groupe.FindByGroupName(p_Node.Name)

        If Not rowGroupe Is Nothing Then

            rowGroupe.Delete()

        End If

    End Sub


#End Region

#Region "Fonctions sur la saisie"
    ''' <summary>
    ''' Walks up to the root and returns its Name, "mes" or "mesgen"; a root returns its own name.
    ''' </summary>
    Private Function Node_Get_Branche(ByVal p_Node As TreeNode) As String
        Dim nodeName As String

        nodeName = p_Node.Name
        Do Until p_Node.Parent Is Nothing
            p_Node = p_Node.Parent
            nodeName = p_Node.Name
        Loop

        Return nodeName

    End Function

    ''' <summary>
    ''' True for specific measures and for specific groups in either image state. Only these may be
    ''' dragged or reordered.
    ''' </summary>
    Private Function Node_Est_Specifique(ByVal p_Node As TreeNode) As Boolean

        Return (p_Node.ImageIndex = _cIndex_Mesure_Spe OrElse p_Node.ImageIndex = _cIndex_Groupe_Spe_Deploye OrElse p_Node.ImageIndex = _cIndex_Groupe_Spe_Reduit)

    End Function

    ''' <summary>
    ''' Swaps the selected specific node's Tag with the next or previous sibling's, then re-sorts.
    ''' The neighbour may be of any kind. Example: Source 3 and next sibling 4 become Source 4 and
    ''' sibling 3. Nothing happens at either end of the list.
    ''' </summary>
    Private Sub Node_Echanger_Ordre(ByVal p_Descendre As Boolean)

        Dim Source, Destination As TreeNode
        Dim iPos As Integer

        Source = tvw_Groupe.SelectedNode
        If Source Is Nothing Then Exit Sub

        If Not Node_Est_Specifique(Source) Then Exit Sub

        If p_Descendre Then
            Destination = Source.NextNode
        Else
            Destination = Source.PrevNode
        End If

        If Destination Is Nothing Then Exit Sub

        iPos = Val(Destination.Tag)
        Destination.Tag = Val(Source.Tag)
        Source.Tag = iPos

        tvw_Groupe.Sort()
        tvw_Groupe.SelectedNode = Source

    End Sub

    ''' <summary>
    ''' Renumbers every sibling: the selected node gets 1 and the others get 2, 3 and so on in their
    ''' current order. Example: A(1), B(2), S(3) with S selected become S 1, A 2, B 3. Source.Parent
    ''' exists because roots are never specific.
    ''' </summary>
    Private Sub Node_Placer_Premier()

        Dim crtNode As TreeNode
        Dim Source As TreeNode
        Dim Cpt As Integer
        Dim ColNodes As New List(Of TreeNode)

        'Lister les nodes soeurs non selectionnés
        Source = tvw_Groupe.SelectedNode
        If Source Is Nothing Then Exit Sub

        If Not Node_Est_Specifique(Source) Then Exit Sub

        crtNode = Source.Parent.FirstNode

        Do Until crtNode Is Nothing
            If crtNode.Name <> Source.Name Then ColNodes.Add(crtNode)
            crtNode = crtNode.NextNode
        Loop

        'Affecter les nouvelles positions avec le Tag pour les noeudx non selectionnnés
        Source.Tag = 1
        Cpt = 1

        For Each crtNode In ColNodes
            Cpt += 1
            crtNode.Tag = Cpt
        Next

        tvw_Groupe.Sort()
        tvw_Groupe.SelectedNode = Source

    End Sub

    ''' <summary>
    ''' Same renumbering as Node_Placer_Premier, except that the others get 1 to n-1 and the
    ''' selected node gets n.
    ''' </summary>
    Private Sub Node_Placer_Dernier()

        Dim crtNode As TreeNode
        Dim Source As TreeNode
        Dim Cpt As Integer
        Dim ColNodes As New List(Of TreeNode)

        Source = tvw_Groupe.SelectedNode
        If Source Is Nothing Then Exit Sub

        If Not Node_Est_Specifique(Source) Then Exit Sub

        crtNode = Source.Parent.FirstNode

        Do Until crtNode Is Nothing
            If crtNode.Name <> Source.Name Then ColNodes.Add(crtNode)
            crtNode = crtNode.NextNode
        Loop

        Cpt = 0

        For Each crtNode In ColNodes
            Cpt += 1
            crtNode.Tag = Cpt
        Next

        Cpt += 1
        Source.Tag = Cpt

        tvw_Groupe.Sort()
        tvw_Groupe.SelectedNode = Source

    End Sub

#End Region

#Region "Evènements Treeview"
    ''' <summary>
    ''' Only a left-button drag of a specific node starts a move. A rename in progress is cancelled
    ''' first.
    ''' </summary>
    Public Sub tvw_Groupe_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvw_Groupe.ItemDrag
        If Control.MouseButtons = MouseButtons.Left _
            AndAlso TypeOf e.Item Is TreeNode Then
            Dim Nd As TreeNode = CType(e.Item, TreeNode)
            If Node_Est_Specifique(Nd) Then
                Groupe_Saisie_Abandonner()
                Me.DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        End If
    End Sub

    Public Sub tvw_Groupe_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvw_Groupe.DragOver

        Dim Source, Destination As TreeNode
        Dim Point As Point
        Dim tv As TreeView

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Source = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        Else
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        tv = CType(sender, TreeView)
        Point = tv.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Destination = tvw_Groupe.GetNodeAt(Point)

        If Destination Is Nothing Then
            tvw_Groupe.SelectedNode = Nothing
            e.Effect = DragDropEffects.None
            Exit Sub
        Else
            ' The node under the cursor becomes the selection, and DragDrop then uses it as its
            ' target.
            tvw_Groupe.SelectedNode = Destination
        End If

        ' Measures cannot receive items, and items never leave their branch.
        If Destination.ImageIndex = _cIndex_Mesure_Spe _
            OrElse Destination.ImageIndex = _cIndex_Mesure_Std _
        Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        If Node_Get_Branche(Destination) <> Node_Get_Branche(Source) Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        '-  si drag drop sur lui meme
        '-  si dragdrop sur un de ses descendants

        While Not Destination Is Nothing
            ' Walking up from the target refuses a drop on the dragged node itself or on any of
            ' its descendants.
            If Destination Is Source Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
            Destination = Destination.Parent
        End While

        e.Effect = DragDropEffects.Move
    End Sub

    Public Sub tvw_Groupe_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvw_Groupe.DragDrop
        Dim Source, Destination As TreeNode

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Source = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' The node is detached before being re-added under the target selected during
            ' DragOver.
            Source.Remove()
        Else
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        Destination = tvw_Groupe.SelectedNode

        If Destination Is Nothing Then
            ' Over empty space DragOver sets no Move effect.
            tvw_Groupe.Nodes.Add(Source)
        Else
            If Destination.Nodes.Count = 0 Then
                ' The moved node goes last: Tag 1 in an empty group, otherwise the last child's
                ' Tag + 1. The table learns the new parent and position only at save.
                Source.Tag = 1
            Else
                Source.Tag = Val(Destination.LastNode.Tag) + 1
            End If
            Destination.Nodes.Add(Source)
        End If

        Source.EnsureVisible()
        tvw_Groupe.SelectedNode = Source
    End Sub

    Private Sub tvw_Groupe_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tvw_Groupe.MouseDown

        Dim Nd As TreeNode
        'recuperer le node qui a ete click

        Nd = tvw_Groupe.GetNodeAt(e.X, e.Y)

        ' A right-click selects the node under the cursor and enables the popup items that suit
        ' its kind.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            tvw_Groupe.SelectedNode = Nd

            If Nd Is Nothing Then

                tvw_Groupe.SelectedNode = Nothing

                pop_ts_nouveauGroupe.Enabled = False
                pop_ts_ModifierGroupe.Enabled = False
                pop_ts_SupprimerGroupe.Enabled = False

                'Branche
            ElseIf Nd.ImageIndex = _cIndex_Groupe_Std_Deploye _
                OrElse Nd.ImageIndex = _cIndex_Groupe_Std_Reduit Then

                ' Standard groups, roots included, only allow creating a subgroup.
                pop_ts_nouveauGroupe.Enabled = True
                pop_ts_ModifierGroupe.Enabled = False
                pop_ts_SupprimerGroupe.Enabled = False

            ElseIf Nd.ImageIndex = _cIndex_Groupe_Spe_Deploye _
                OrElse Nd.ImageIndex = _cIndex_Groupe_Spe_Reduit Then

                ' Specific groups allow all three items, with deletion only when the group is
                ' empty, matching Groupe_Saisie_Supprimer.
                pop_ts_nouveauGroupe.Enabled = True
                pop_ts_ModifierGroupe.Enabled = True
                pop_ts_SupprimerGroupe.Enabled = (Nd.Nodes.Count = 0)

            Else
                'Mesure
                pop_ts_nouveauGroupe.Enabled = False
                pop_ts_ModifierGroupe.Enabled = False
                pop_ts_SupprimerGroupe.Enabled = False

            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then

            'Double clic
            If e.Clicks = 2 Then

                If _Mode_Picker Then

                    ' The double-click acts only on a non-root node and only when Picker_GroupName
                    ' is already non-empty.
                    If Not Nd Is Nothing _
                        AndAlso Not String.IsNullOrEmpty(_Picker_GroupName) _
                        AndAlso Nd.Level > 0 Then

                        btn_OK_Click(New Object, New System.EventArgs())

                    End If

                End If
            End If

        End If

    End Sub

    Private Sub tvw_Groupe_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvw_Groupe.AfterCollapse

        ' Keeps the image in step with the expanded state, because the image is also the node's
        ' kind. Measures are left unchanged.
        If e.Node.ImageIndex = _cIndex_Groupe_Std_Deploye Then

            e.Node.ImageIndex = _cIndex_Groupe_Std_Reduit
            e.Node.SelectedImageIndex = e.Node.ImageIndex

        ElseIf e.Node.ImageIndex = _cIndex_Groupe_Spe_Deploye Then

            e.Node.ImageIndex = _cIndex_Groupe_Spe_Reduit
            e.Node.SelectedImageIndex = e.Node.ImageIndex

        End If

    End Sub

    Private Sub tvw_Groupe_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvw_Groupe.AfterExpand

        If e.Node.ImageIndex = _cIndex_Groupe_Std_Reduit Then

            e.Node.ImageIndex = _cIndex_Groupe_Std_Deploye
            e.Node.SelectedImageIndex = e.Node.ImageIndex

        ElseIf e.Node.ImageIndex = _cIndex_Groupe_Spe_Reduit Then

            e.Node.ImageIndex = _cIndex_Groupe_Spe_Deploye
            e.Node.SelectedImageIndex = e.Node.ImageIndex

        End If

    End Sub

    Private Sub tvw_Groupe_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvw_Groupe.AfterLabelEdit

        ' Label is Nothing when the edit ended without a change. An empty label is refused and
        ' editing restarts. The new text reaches the table only through LongName at save.
        If e.Label Is Nothing Then
            tvw_Groupe.LabelEdit = False
            Exit Sub
        End If

        If e.Label.Length > 0 Then

            e.Node.EndEdit(False)
            tvw_Groupe.LabelEdit = False

        Else

            e.CancelEdit = True
            MessageBox.Show(g_Local.GetText("_#1265", "Le nom du groupe ne peut pas être à blanc"))
            e.Node.BeginEdit()

        End If

    End Sub

#End Region


#Region "Evènements Form"
    Private Sub tvw_Groupe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvw_Groupe.KeyDown

        ' Escape cancels a rename in progress, and Delete applies the same rules as the delete
        ' button.
        If e.KeyCode = Keys.Escape Then
            Groupe_Saisie_Abandonner()
        ElseIf e.KeyCode = Keys.Delete Then
            Groupe_Saisie_Supprimer()
        End If

    End Sub
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Formulaire_Picker_OK()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Annuler closes like Escape: Abort and no save.
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Monter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Monter.Click
        ' Up swaps the node with its previous sibling, and Down with the next.
        Node_Echanger_Ordre(False)
        btn_Monter.Focus()
    End Sub

    Private Sub btn_Descendre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Descendre.Click
        Node_Echanger_Ordre(True)
        btn_Descendre.Focus()
    End Sub

    Private Sub btn_Premier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Premier.Click
        Node_Placer_Premier()
        btn_Premier.Focus()
    End Sub

    Private Sub btn_Dernier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Dernier.Click
        Node_Placer_Dernier()
        btn_Dernier.Focus()
    End Sub

    Private Sub btn_ts_Groupe_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupe_Nouveau.Click
        Groupe_Saisie_Nouveau()
    End Sub

    Private Sub btn_ts_Groupe_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupe_Modifier.Click
        Groupe_Saisie_Modifier()
    End Sub

    Private Sub btn_ts_Groupe_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupe_Supprimer.Click
        Groupe_Saisie_Supprimer()
    End Sub

    Private Sub pop_ts_NouveauGroupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_nouveauGroupe.Click
        Groupe_Saisie_Nouveau()
    End Sub
    Private Sub pop_ts_ModifierGroupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierGroupe.Click
        Groupe_Saisie_Modifier()
    End Sub
    Private Sub pop_ts_SupprimerGroupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerGroupe.Click
        Groupe_Saisie_Supprimer()
    End Sub


#End Region

End Class
