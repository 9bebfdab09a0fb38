' Checks a company name about to be created against the companies in a loaded dataset and lists
' those that match it exactly or phonetically, ranked by closeness. The caller fills
' ds_ListeSociete and _Lib_societe_ref, then calls Formulaire_Initialiser to build the grid and
' images, then Formulaire_Configurer to filter and rank. Rank values are written into the dataset
' rows, then used to trim, sort and draw the list. The choice comes back through DialogResult: OK
' continues creation, Abort cancels it, and Ignore means open the company whose id is left in
' _Id_societe_retour.
Imports CalreVo.Controls
Imports CalreVo.Kernel
Imports CalreVo.Kernel.claPGTools
Imports ReflexClient.StorageArea.claBag
Imports ReflexClient.AppLayer

Public Class frmDialogSocieteDoublon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before Formulaire_Configurer; the rang column of its crmd_societe rows is
    ''' overwritten in place during filtering.
    ''' </summary>
    Public ds_ListeSociete As StorageArea.dsSociete1
    ''' <summary>
    ''' Name being checked; each candidate is compared to it ignoring case to detect an exact
    ''' duplicate.
    ''' </summary>
    Public _Lib_societe_ref As String = ""
    ''' <summary>
    ''' Stays -1 unless a row is opened with btn_Ouvrir or a double-click.
    ''' </summary>
    Public _Id_societe_retour As Integer = -1

    Private _oBag As StorageArea.claBag

    Private dv_ListeSociete As DataView
    Private _App_Societe As AppLayer.claAppSociete
    Private _oSoundex As New claSoundex
    ''' <summary>
    ''' Holds nine rank strips, index 0 to 8, picked per row from its rang value.
    ''' </summary>
    Private ima_Rang As New System.Windows.Forms.ImageList

    ''' <summary>
    ''' Chooses between the exact-duplicate warning and the phonetic-proximity warning.
    ''' </summary>
    Private _Identique_trouve As Boolean = False
    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New ToolTip

#Region " Code généré par le Concepteur Windows Form "

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

#End Region

#Region " Constructeur et initialisations du formulaire "

    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0245", "Contrôle de la dénomination sociale")
        Me.btn_OK.Text = g_Local.GetText("_#0246", "Poursuivre la création")
        Me.btn_Annuler.Text = g_Local.GetText("_#0247", "Annuler la création")
        Me.btn_Ouvrir.Text = g_Local.GetText("_#0248", "Ouvrir la société sélectionnée")
    End Sub

    ''' <summary>
    ''' Escape closes with OK, the same result as the continue button, so the caller goes on with
    ''' creation.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Must run before Formulaire_Configurer, which relies on the table style and the rank images
    ''' built here.
    ''' </summary>
    Public Sub Formulaire_Initialiser(ByVal p_Bag As StorageArea.claBag)
        _oBag = p_Bag
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        Formulaire_Localiser()
        Me._App_Societe = New AppLayer.claAppSociete(Me._oBag)

        Societe_Init_Grille()
        Me.Formulaire_Charger_Images()

        Me._FormulaireCharge = True

    End Sub

    Private Sub Formulaire_Charger_Images()
        ' Images are looked up by name in the resImages resource, from rec00sur08 to rec08sur08.
        Dim xResourceManager As New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        Me.ima_Rang.ImageSize = New Size(42, 16)
        With Me.ima_Rang.Images
            .Clear()
            Dim i As Integer
            For i = 0 To 8
                .Add(xResourceManager.GetObject("rec0" & i.ToString & "sur08"))
            Next
        End With

    End Sub

    ''' <summary>
    ''' Returns True when at least one candidate survives filtering, meaning the caller should show
    ''' the dialog. False means no near match, so creation can go on directly.
    ''' </summary>
    Public Function Formulaire_Configurer() As Boolean
        Dim xLock As Boolean = True
        Me.Societe_Charger_Liste()
        Me.Societe_Filtrer_Liste()
        ' Pas de doublon -> création autorisée
        If Me.dv_ListeSociete.Count = 0 Then
            xLock = False
        Else
            If Me._Identique_trouve Then
                lbl_Attention.Text = g_Local.GetText("_#0249", "Attention ! La société %1 existe déjà", New String() {_Lib_societe_ref})
            Else
                lbl_Attention.Text = g_Local.GetText("_#0250", "Attention ! Les sociétés ci-dessous sont phonétiquement proches") & " :"
            End If
        End If
        Return xLock
    End Function

#End Region

#Region " Gestion de la grille de saisie "

    Private Sub Societe_Init_Grille()
        Dim xTableStyle As New DataGridTableStyle
        ' Only indices 1 to 8 are filled; index 0 stays empty.
        Dim xColonne(8) As VSDataGridTextBoxColumn
        Dim i As Integer

        For i = 1 To 8
            xColonne(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            AddHandler xColonne(i).CellFormat, AddressOf Me.Societe_FormatterCellules
        Next

        With gri_ListeSociete
            .CaptionText = g_Local.GetText("_#0251", "Sociétés phonétiquement proches")
            .TableStyles.Add(xTableStyle)
        End With

        With xTableStyle
            .GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {xColonne(1), xColonne(2), xColonne(3), xColonne(4), xColonne(5), xColonne(6), xColonne(7), xColonne(8)})
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_societe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With


        With xColonne(1)
            .HeaderText = g_Local.GetText("_#0014", "Rang")
            .MappingName = "rang"
            ' Width 0 hides the rank column until filtering widens it to the image width.
            .Width = 0
            .ImageList = Me.ima_Rang
        End With

        With xColonne(2)
            .HeaderText = ""
            .MappingName = "favori"
            ' Hidden column whose value the formatter reads to colour favourite rows.
            .Width = 0
        End With

        With xColonne(3)
            .HeaderText = g_Local.GetText("_#0015", "Dénomination sociale")
            .MappingName = "lib_societe"
            .Width = 180
        End With

        With xColonne(4)
            .HeaderText = g_Local.GetText("_#0017", "Relation")
            .MappingName = "lib_type_relation"
            .Width = 50
        End With

        With xColonne(5)
            .HeaderText = g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .Width = 70
        End With


        With xColonne(6)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .Width = 100
        End With

        With xColonne(7)
            .HeaderText = g_Local.GetText("_#0023", "C.Postal")
            .MappingName = "code_postal"
            .Width = 50
        End With

        With xColonne(8)
            .HeaderText = g_Local.GetText("_#0020", "Activité")
            .MappingName = "lib_sect_activite"
            .Width = 120
        End With

    End Sub

    Private Sub Societe_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        With Me.gri_ListeSociete
            .SetRowBrushes(e)
            Select Case e.Column
                Case 1
                    ' Cell 0 holds rang, used directly as the index into ima_Rang, so ranks 0 to 8
                    ' map onto the loaded images.
                    e.ImageIndex = .Item(e.Row, 0)
            End Select
            ' Favourite rows are drawn in blue, except while selected.
            If gri_ListeSociete.Item(e.Row, 1) = True And e.RowState <> eDataGridRowState.Selected Then e.ForeBrush = Brushes.Blue
        End With
    End Sub

#End Region

#Region " Gestion du datagrid "

    Private Sub Societe_Charger_Liste()

        ' A fresh view is built and bound on each call, replacing any earlier binding.
        Me.dv_ListeSociete = New DataView
        Me.dv_ListeSociete.Table = ds_ListeSociete.crmd_societe
        Me.gri_ListeSociete.DataSource = dv_ListeSociete
        Me.gri_ListeSociete.DataMember = ""
        Me.dv_ListeSociete.Sort = "lib_societe"

    End Sub

    Private Sub Societe_Filtrer_Liste()
        Dim xFilter As String = ""
        Dim xRow As Data.DataRowView
        Dim xSociete As StorageArea.dsSociete1.crmd_societeRow

        Cursor.Current = Cursors.WaitCursor

        gri_ListeSociete.UnSelectAllRows()
        ' Prepares the reference forms, exact, spelling and phonetic, used both by the filter
        ' clauses below and by CalcSearchRank.
        _oSoundex.InitSearchRank(_Lib_societe_ref)

        ' A prefix match on lib_societe and substring matches on the soundex column are added to
        ' one filter string, combined by SqlTools. Rows with id_societe of 0 or less are then
        ' excluded.
        SqlTools.addLikeStartFilter(xFilter, _oSoundex.Ref_Exactly, New String() {"lib_societe"})
        SqlTools.addLikeMidFilter(xFilter, _oSoundex.Ref_Spelling, New String() {"soundex"})
        SqlTools.addLikeMidFilter(xFilter, _oSoundex.Ref_Soundex, New String() {"soundex"})

        SqlTools.addAnd(xFilter, " id_societe > 0")

        Try
            ' Makes the LIKE clauses match regardless of case.
            Me.dv_ListeSociete.Table.CaseSensitive = False
            Me.dv_ListeSociete.RowFilter = xFilter
        Catch
            Me.dv_ListeSociete.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try

        Me._Identique_trouve = False

        ' Only rows passing the first filter are ranked. Each rank is stored in the row itself so
        ' the second filter and the sort can use it.
        For Each xRow In Me.dv_ListeSociete
            xSociete = CType(xRow.Row, StorageArea.dsSociete1.crmd_societeRow)
            xSociete.rang = _oSoundex.CalcSearchRank(xSociete.lib_societe)
            If xSociete.lib_societe.ToLower = Me._Lib_societe_ref.ToLower Then Me._Identique_trouve = True
        Next

        ' Second pass keeps rows ranked 3 or higher. For example, a row matched by a LIKE clause
        ' but ranked 2 by CalcSearchRank drops out here.
        SqlTools.addAnd(xFilter, " rang >= 3")

        Try
            Me.dv_ListeSociete.RowFilter = xFilter
        Catch
            Me.dv_ListeSociete.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try
        ' Shows the rank column at the image width, 42 pixels.
        Me.gri_ListeSociete.TableStyles(0).GridColumnStyles(0).Width = Me.ima_Rang.ImageSize.Width
        ' Highest ranks first, with ties ordered by name. The first row is selected so Open works
        ' without clicking.
        Me.dv_ListeSociete.Sort = "rang DESC, lib_societe"
        If Me.dv_ListeSociete.Count > 0 Then
            Me.gri_ListeSociete.Select(0)
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Double-click acts like the Open button.
    ''' </summary>
    Private Sub gri_ListeSociete_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.DoubleClick
        Me.btn_Ouvrir_Click(Me.gri_ListeSociete, New System.EventArgs)
    End Sub

    Private Sub gri_ListeSociete_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.LeftClick
        ' Shows the clicked cell's value as a tooltip; a null cell leaves the previous tooltip in
        ' place.
        If Not IsDBNull(Me.gri_ListeSociete.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(Me.gri_ListeSociete, Me.gri_ListeSociete.Item(e.Row, e.Column))
        End If
    End Sub

#End Region

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Ouvrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ouvrir.Click
        ' With no current row nothing is opened and the dialog stays open.
        If Me.gri_ListeSociete.CurrentRowIndex = -1 Then Exit Sub
        ' The grid is bound to the sorted, filtered view, so CurrentRowIndex indexes that view.
        Dim xRow As System.Data.DataRowView = Me.dv_ListeSociete.Item(Me.gri_ListeSociete.CurrentRowIndex)
        Dim xListeSociete As System.Data.DataRow = xRow.Row
        Me._Id_societe_retour = xListeSociete.Item("id_societe")
        ' Ignore tells the caller to open the selected company instead of creating a new one.
        Me.DialogResult = Windows.Forms.DialogResult.Ignore
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Abort tells the caller to drop the creation.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

End Class
