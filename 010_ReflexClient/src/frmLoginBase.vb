' Modal dialog that lists the databases in dt_Base in a read-only grid and returns the chosen one
' in _Nom_base. The caller fills dt_Base, may set _Nom_base to preselect a row, and must call
' Formulaire_Configurer before showing the form, because that builds dv_Bases, which the selection
' and OK code read. OK, Enter or a double-click stores "reflexclient" followed by the row's
' num_base_client and returns DialogResult.OK. Escape or Annuler return Abort.
Imports CalreVo.Kernel.SystemTools

Public Class frmLoginBase

#Region " déclarations "
    ''' <summary>
    ''' Both input and output: before Formulaire_Configurer it names the base to preselect, in the
    ''' same "reflexclient" plus number form that OK writes; after that call it stays empty until OK
    ''' sets it.
    ''' </summary>
    Public _Nom_base As String = ""
    Public dt_Base As DataTable
    Private dv_Bases As DataView
    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New ToolTip
    ''' <summary>
    ''' Both start at 1.0 and are passed to SetScaleFactor; only the Y factor is applied here, to
    ''' the form height, so a height of 300 with a factor of 1.25 becomes 375.
    ''' </summary>
    Private _XScaleFactor As Single = 1.0F, _YScaleFactor As Single = 1.0F
#End Region

#Region " Formulaire "
    Public Sub New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

    Private Sub Formulaire_Initialiser()
        SetScaleFactor(Me, _XScaleFactor, _YScaleFactor)
        Me.Height = CInt(Me.Height * _YScaleFactor)
        _ToolTip.AutoPopDelay = 2000
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True
        Formulaire_Localiser()
        Bases_InitGrille()
    End Sub


    Public Sub Formulaire_Configurer()
        ' The list must load first, because Bases_SelectLigneActuelle searches dv_Bases, which
        ' Bases_ChargerListe creates; clearing _Nom_base afterwards means it is non-empty on
        ' return only if OK was accepted.
        Bases_ChargerListe()
        Bases_SelectLigneActuelle()
        _Nom_base = ""
    End Sub

    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0202", "Connexion")
        lbl_Acces.Text = g_Local.GetText("_#0452", _
        "Veuillez choisir la base sur laquelle vous souhaitez vous connecter") & " :"
        btn_Ok.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub
#End Region

#Region " Bases "
    Public Sub Bases_InitGrille()
        Dim style As New DataGridTableStyle()
        Dim columns(4) As CalreVo.Controls.VSDataGridTextBoxColumn

        For I As Integer = 1 To 4
            columns(I) = New CalreVo.Controls.VSDataGridTextBoxColumn(I)
            AddHandler columns(I).CellFormat, AddressOf Bases_FormatterCellules
        Next

        With gri_Bases
            .CaptionText = "Liste des bases"
            .TableStyles.Add(style)
        End With

        With style
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {columns(1), columns(2), columns(3), columns(4)})
            .GridLineColor = Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = ""
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        ' Columns 1 and 4 keep fixed widths, while 2 and 3 are marked Autosize and sized by
        ' CalcAutosize once all four columns are set up.
        With DirectCast(columns(1), DataGridTextBoxColumn)
            .HeaderText = "N°"
            .MappingName = "num_base_client"
            .Width = 35
            .ReadOnly = True
        End With

        With columns(2)
            .HeaderText = g_Local.GetText("_#0723", "Organisation")
            .MappingName = "organisation"
            .ReadOnly = True
            .Width = 120
            .Autosize = True
        End With

        With columns(3)
            .HeaderText = g_Local.GetText("_#0724", "Description")
            .MappingName = "desc"
            .ReadOnly = True
            .Width = 150
            .Autosize = True
        End With

        With DirectCast(columns(4), DataGridTextBoxColumn)
            .HeaderText = g_Local.GetText("_#0725", "Serveur")
            .MappingName = "serveur"
            .ReadOnly = True
            .Width = 80
        End With
        gri_Bases.CalcAutosize()
    End Sub

    Private Sub Bases_ChargerListe()
        dv_Bases = New DataView(dt_Base)
        ' The sort key is required: DataView.Find searches the sort column, and because the grid
        ' is bound to this view, btn_OK_Click reads row indexes in sorted order.
        dv_Bases.Sort = "num_base_client"
        gri_Bases.DataSource = dv_Bases
        gri_Bases.DataMember = ""
    End Sub

    Private Sub Bases_SelectLigneActuelle()
        If _Nom_base.Length > 0 Then
            ' Substring(12) removes the 12-character "reflexclient" prefix that btn_OK_Click adds,
            ' so "reflexclient7" gives "7". A non-empty name shorter than 12 characters throws
            ' here, and a number not in the list leaves the grid unselected.
            Dim i As Integer = dv_Bases.Find(_Nom_base.Substring(12))
            If i > -1 Then gri_Bases.Select(i)
        End If
    End Sub

    ''' <summary>
    ''' The grid takes a current row only once its handle exists, so the preselected row, selected
    ''' last, becomes the current one, which OK reads, when the form loads.
    ''' </summary>
    Private Sub frmLoginBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer = gri_Bases.GetSelection_LastRowIndex
        If i > -1 Then gri_Bases.CurrentRowIndex = i
    End Sub

    Private Sub Bases_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        gri_Bases.SetRowBrushes(e)
    End Sub

    Private Sub gri_Bases_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Bases.DoubleClick
        btn_OK_Click(sender, New System.EventArgs)
    End Sub
    Private Sub gri_Bases_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Bases.LeftClick
        ' DBNull cells are skipped because CStr cannot convert them; otherwise the grid's single
        ' tooltip becomes the clicked cell's text.
        If Not IsDBNull(gri_Bases.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_Bases, CStr(gri_Bases.Item(e.Row, e.Column)))
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub gri_Bases_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_Bases.KeyDown
        If e.KeyCode = Keys.Enter Then
            btn_OK_Click(sender, New System.EventArgs)
        End If
    End Sub
#End Region

#Region " Boutons "
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        ' With no current row, the dialog stays open and _Nom_base is unchanged.
        If gri_Bases.CurrentRowIndex = -1 Then Exit Sub
        ' A num_base_client of 7 gives "reflexclient7", the form Bases_SelectLigneActuelle strips
        ' back to "7".
        _Nom_base = "reflexclient" & dv_Bases(gri_Bases.CurrentRowIndex).Row.Item("num_base_client").ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Returns Abort rather than Cancel, the same result as Escape.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub
#End Region

End Class
