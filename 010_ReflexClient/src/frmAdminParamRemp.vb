''' <summary>
''' A modal dialog for choosing the parameter that replaces one being deleted. The caller fills
''' ds_ListeParam, _ColumnName_Libelle, _Id_Annule, _Libelle_Annule and optionally
''' _Flag_Remplacement_0_Autorise, then calls Formulaire_Configurer before showing it. That call
''' builds the grid columns, binds a DataView over the dataset's first table and filters out the
''' deleted id. OK, a double-click or Enter copies the current row into _Id_Remplacement and
''' _Libelle_Remplacement and returns OK. Cancel or Escape returns Abort and leaves _Id_Remplacement
''' at -1.
''' </summary>
Public Class frmAdminParamRemp
    Public ds_ListeParam As DataSet
    ''' <summary>
    ''' Name of the label column. It must be set before Formulaire_Configurer, because it becomes
    ''' the grid's second column mapping and is read again when a row is selected.
    ''' </summary>
    Public _ColumnName_Libelle As String = ""

    Public _Id_Annule As Integer
    Public _Libelle_Annule As String
    Public _Id_Remplacement As Integer
    Public _Libelle_Remplacement As String
    ''' <summary>
    ''' When False, id 0 is also hidden from the list, so it cannot be chosen as the replacement.
    ''' </summary>
    Public _Flag_Remplacement_0_Autorise As Boolean = False

    Private dv_ListeParam As DataView
    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New ToolTip()

    'Initialisations
    '---------------
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        Formulaire_Initialiser()
    End Sub
    Private Sub Formulaire_Initialiser()
        Me._ToolTip.AutoPopDelay = 2000
        Me._ToolTip.InitialDelay = 1000
        Me._ToolTip.ReshowDelay = 500
        Me._ToolTip.ShowAlways = True
        Formulaire_Localiser()
    End Sub

    Public Sub Formulaire_Configurer()

        ' Shifts the form left or up when it would pass the right or bottom edge of its screen's
        ' working area.
        Dim rectTravail As Rectangle = Screen.GetWorkingArea(Me.Location)
        ' For example, with a working area right edge of 1920, Left 1700 and Width 400, the form
        ' ends at 2100, so Left becomes 1520.
        If Me.Left + Me.Width > rectTravail.Right Then
            Me.Left = rectTravail.Right - Me.Width
        End If

        If Me.Top + Me.Height > rectTravail.Bottom Then
            Me.Top = rectTravail.Bottom - Me.Height
        End If

        Me.Text = g_Local.GetText("_#1335", "Suppression du paramètre") & " : " & _Libelle_Annule & " (id=" & _Id_Annule & ")"
        ' The order matters: the column styles must exist before binding so they apply, and the
        ' filter needs the DataView created by Param_ChargerListe.
        Param_InitGrille()
        Param_ChargerListe()
        Param_Filtrer_Liste()
        ' -1 marks that nothing has been chosen yet, and it stays that way if the user cancels.
        _Id_Remplacement = -1
        _Libelle_Remplacement = ""

        Me._FormulaireCharge = True
    End Sub

    Private Sub Formulaire_Localiser()
        Me.lbl_Titre.Text = g_Local.GetText("_#1336", "Dans les tables où ce paramètre est déjà utilisé, il sera remplacé par :")

        btn_OK.Text = g_Local.GetText("_#0087", "Sélectionner")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Setting DialogResult on a modal form closes it.
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If

    End Sub

    Private Sub Param_InitGrille()
        Dim S_Tableau As New System.Windows.Forms.DataGridTableStyle
        Dim PR_Colonnes(1) As CalreVo.Controls.VSDataGridTextBoxColumn

        Dim i As Integer
        For i = 0 To 1
            PR_Colonnes(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            AddHandler PR_Colonnes(i).CellFormat, AddressOf Me.Codes_FormatterCellules
        Next

        With Me.gri_Param
            .CaptionText = ""
            .CaptionVisible = False
            .RowSelectionEnabled = False
            .TableStyles.Add(S_Tableau)
        End With

        With S_Tableau
            .GridColumnStyles.AddRange(New Windows.Forms.DataGridColumnStyle() _
             {PR_Colonnes(0), PR_Colonnes(1)})

            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = System.Drawing.SystemColors.ControlText

            ' The style applies only while this matches the bound table's name, so the first table
            ' must keep its name.
            .MappingName = ds_ListeParam.Tables(0).TableName
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With PR_Colonnes(0)
            .HeaderText = g_Local.GetText("_#0499", "Identifiant")
            ' The first column is taken as the numeric identifier, and btn_OK_Click reads it by
            ' position as an Integer.
            .MappingName = ds_ListeParam.Tables(0).Columns(0).ColumnName
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = System.Drawing.StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ReadOnly = True
            .Width = 60
        End With

        With PR_Colonnes(1)
            .HeaderText = g_Local.GetText("_#0092", "Libellé")
            .MappingName = _ColumnName_Libelle
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Text
            .ReadOnly = True
            .Autosize = True
        End With

        Me.gri_Param.CalcAutosize()

    End Sub

    Private Sub Param_ChargerListe()

        Me.dv_ListeParam = New DataView
        Me.dv_ListeParam.Table = Me.ds_ListeParam.Tables(0)

        Me.gri_Param.DataSource = dv_ListeParam
        Me.gri_Param.DataMember = ""

    End Sub

    Private Sub Param_Filtrer_Liste()
        Me.gri_Param.UnSelectAllRows()

        If _Flag_Remplacement_0_Autorise Then
            ' For example, with an id column "Id" and _Id_Annule = 7, the filter is "Id <> 7", or
            ' "Id NOT IN (0,7)" in the other branch.
            Me.dv_ListeParam.RowFilter = Me.ds_ListeParam.Tables(0).Columns(0).ColumnName & " <> " & _Id_Annule
        Else
            Me.dv_ListeParam.RowFilter = Me.ds_ListeParam.Tables(0).Columns(0).ColumnName & " NOT IN (0," & _Id_Annule & ")"
        End If

        ' Clearing any header sort puts the rows back in table order before the first row is
        ' preselected.
        Me.dv_ListeParam.Sort = ""

        If dv_ListeParam.Count > 0 Then
            ' This preselects the first remaining row so that Enter or OK works without a click.
            ' When the filter leaves no rows, nothing is selected.
            Me.gri_Param.Select(0)
        End If
    End Sub

    Private Sub Codes_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        Me.gri_Param.SetRowBrushes(e)
    End Sub

    Private Sub gri_ListeCodes_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Param.DoubleClick
        ' A double-click confirms just like the OK button.
        btn_OK_Click(sender, New System.EventArgs)
    End Sub
    Private Sub gri_ListeCodes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_Param.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            btn_OK_Click(sender, New System.EventArgs)
        End If
    End Sub

    'Gestion des boutons de validation
    '---------------------------------

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' CurrentRowIndex is -1 when the grid has no current row, for example when the filter
        ' emptied the list.
        If Me.gri_Param.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        ' The index refers to the filtered and sorted view, not the underlying table, so the row
        ' is read through dv_ListeParam.
        With Me.dv_ListeParam(Me.gri_Param.CurrentRowIndex).Row
            _Id_Remplacement = CType(.Item(0), Integer)
            _Libelle_Remplacement = CType(.Item(Me._ColumnName_Libelle), String)
        End With
        ' OK closes the dialog; the caller then reads _Id_Remplacement and _Libelle_Remplacement.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

End Class
