''' <summary>
''' Dialog for choosing fields. The caller fills _dt_Champ and _dt_Champ_Groupe, calls
''' Formulaire_Configurer to build a tree of groups and checkable fields, and then shows the form.
''' Closing with OK writes each field node's check state back into the Checked column of _dt_Champ.
''' DialogResult becomes OK only if at least one value changed; otherwise it is Abort, and it is
''' also Abort after Cancel or Escape. If no field is checked, the save is refused and the dialog
''' stays open.
''' </summary>
Public Class frmPickerChamp

    ''' <summary>
    ''' Both tables must be assigned before Formulaire_Configurer. Only the Checked column of
    ''' _dt_Champ is written back.
    ''' </summary>
    Public _dt_Champ As StorageArea.dsListeConfig.dtListeChampDataTable
    Public _dt_Champ_Groupe As StorageArea.dsListeConfig.dtListeGroupeDataTable

    ''' <summary>
    ''' Set by the OK or Cancel path just before Close; OnClosing reads it to choose between saving
    ''' and discarding.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    ''' <summary>
    ''' Reset at each save attempt and set only when a Checked value actually changes.
    ''' </summary>
    Private _Liste_Modifiee As Boolean = False

    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New System.Windows.Forms.ToolTip

    ''' <summary>
    ''' The tree is not built here, because the tables are assigned after construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le concepteur.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()
    End Sub

    Private Sub Formulaire_Initialiser()
        Formulaire_Localiser()
    End Sub

    Public Sub Formulaire_Configurer()

        ' Position is clamped against the working area's width and height. For example, with a
        ' width of 1280, a form at Left 1000 that is 400 wide moves to Left 880.
        Dim p_certifieDimensions As Rectangle = SystemInformation.WorkingArea
        If Me.Left + Me.Width > p_certifieDimensions.Width Then
            Me.Left = p_certifieDimensions.Width - Me.Width
        End If
        If Me.Top + Me.Height > p_certifieDimensions.Height Then
            Me.Top = p_certifieDimensions.Height - Me.Height
        End If

        ' The empty group name selects the top-level groups and fields. OK stays disabled until a
        ' check changes.
        Champ_Charger_Groupe(tvw_Champs.Nodes, "")
        tvw_Champs.ExpandAll()

        btn_OK.Enabled = False
    End Sub

    Private Sub Formulaire_Localiser()
        lbl_Titre.Text = g_Local.GetText("_#0817", "Sélecteur de champs")
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

    Private Sub frmPickerChamp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        tvw_Champs.Focus()
        ' Selecting the first node lets the keyboard work in the tree at once.
        If tvw_Champs.Nodes.Count > 0 Then
            tvw_Champs.SelectedNode = tvw_Champs.Nodes(0)
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_OK_clic = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Setting Cancel keeps the dialog open when Formulaire_Enregistrer refuses. IIf returns
    ''' Object, which is why the result is converted back to DialogResult.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If _Btn_OK_clic Then
            If Formulaire_Enregistrer() Then
                Me.DialogResult = CType(IIf(_Liste_Modifiee, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Abort), System.Windows.Forms.DialogResult)
            Else
                e.Cancel = True
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub

    ''' <summary>
    ''' Recursively builds one tree level. Child groups are matched on parentname, with null treated
    ''' as empty, and ordered by position. Fields with GridEnabled are ordered by PickerPosition.
    ''' Quotes in the name are doubled for the DataTable filter syntax.
    ''' </summary>
    Private Sub Champ_Charger_Groupe(ByVal p_ColNodes As TreeNodeCollection, ByVal p_GroupName As String)
        'selection des groupes de champs
        Dim p_ColGroupes() As StorageArea.dsListeConfig.dtListeGroupeRow = CType(_dt_Champ_Groupe.Select("isnull(parentname,'')='" & Replace(p_GroupName, "'", "''") & _
                                                                        "'", "position"), StorageArea.dsListeConfig.dtListeGroupeRow())

        'selection des champs du groupe courant
        Dim p_ColChamp() As StorageArea.dsListeConfig.dtListeChampRow = CType(_dt_Champ.Select("isnull(groupname,'')='" & Replace(p_GroupName, "'", "''") & _
                                                                        "' AND GridEnabled=True", "PickerPosition"), StorageArea.dsListeConfig.dtListeChampRow())

        Dim p_groupe As StorageArea.dsListeConfig.dtListeGroupeRow
        Dim p_champ As StorageArea.dsListeConfig.dtListeChampRow
        Dim p_node As TreeNode

        'Insertion des groupes
        For Each p_groupe In p_ColGroupes
            ' The node key is the group name, which the recursion then uses as the parent. Tag
            ' "groupe" tells groups apart from fields when reading the tree back.
            p_node = p_ColNodes.Add(p_groupe.GroupName, p_groupe.LongName)
            p_node.Tag = "groupe"
            Champ_Charger_Groupe(p_node.Nodes, p_groupe.GroupName)
            ' A group that ends up with no fields anywhere beneath it is removed, so empty
            ' branches never appear.
            If p_node.Nodes.Count = 0 Then p_ColNodes.Remove(p_node)
        Next

        'Insertion des champs
        For Each p_champ In p_ColChamp
            ' Field nodes are keyed by FieldName, and Champ_Parcourir_Groupe uses that key to find
            ' the row again.
            p_node = p_ColNodes.Add(p_champ.FieldName, p_champ.LongName)
            p_node.Tag = ""
            If p_champ.Checked Then tvw_Champs.CheckNode(p_node) Else tvw_Champs.UncheckNode(p_node)
        Next
    End Sub

    Public Function Formulaire_Enregistrer() As Boolean
        _Liste_Modifiee = False

        ' With nothing checked, a warning is shown and False is returned, so the dialog stays open
        ' and no row is touched.
        If tvw_Champs.GetNodeCheckedCount = 0 Then
            Dim msgAlert As String = g_Local.GetText("_#0818", "Vous devez sélectionner au moins 1 champ.")
            MsgBox(msgAlert, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        Champ_Parcourir_Groupe(tvw_Champs.Nodes)

        Return True
    End Function

    ''' <summary>
    ''' Walks the tree in the same way it was built, recursing through nodes tagged "groupe". Each
    ''' row is changed only if its value differs, so _Liste_Modifiee reports real changes only.
    ''' </summary>
    Private Sub Champ_Parcourir_Groupe(ByVal p_ColNodes As TreeNodeCollection)
        Dim p_node As TreeNode
        Dim p_isChecked As Boolean
        Dim p_champ As StorageArea.dsListeConfig.dtListeChampRow

        For Each p_node In p_ColNodes
            If (p_node.Tag = "groupe") Then
                Champ_Parcourir_Groupe(p_node.Nodes)
            Else
                p_isChecked = tvw_Champs.IsNodeChecked(p_node)
                p_champ = _dt_Champ.FindByFieldName(p_node.Name)
                If p_champ.Checked <> p_isChecked Then
                    p_champ.Checked = p_isChecked
                    _Liste_Modifiee = True
                End If
            End If
        Next
    End Sub

    Private Sub tvw_aftercheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvw_Champs.AfterCheck
        ' Any check change enables OK, even one that restores the original state.
        btn_OK.Enabled = True
    End Sub

    Private Sub tvw_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvw_Champs.KeyDown
        ' Escape and Enter in the tree act like the Cancel and OK buttons.
        If e.KeyCode = Keys.Escape Then
            btn_Annuler_Click(Me, New EventArgs)
        ElseIf e.KeyCode = Keys.Enter Then
            btn_Ok_Click(Me, New EventArgs)
        End If
    End Sub

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_OK_clic = False
        Me.Close()
    End Sub

End Class
