' A modal picker lets the user choose an action type within one action family. It shows the
' family's received types and its emitted types in two read-only grids, each bound to its own
' DataView over the same cached table. The constructor builds the grid styles, binds the views and
' clears the caption. The caller must then set _Id_choix_Famille_action and call
' Formulaire_Configurer, which pushes the matching toolbar button, fills the labels and applies
' the filters. A toolbar click switches family and refilters; a double-click stores the chosen row
' and closes with OK, and any other close gives Abort.
Imports System.ComponentModel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea

Public Class frmPickerTypeAction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 1-based family id that also picks the toolbar button at index id - 1, so it must be between
    ''' 1 and the button count before Formulaire_Configurer runs.
    ''' </summary>
    Public _Id_choix_Famille_action As Integer = 0
    ''' <summary>
    ''' Result read by the caller after the dialog closes; it is reset to Nothing on configure and
    ''' only set by a grid double-click.
    ''' </summary>
    Public _row_TypeAction_Choisi As dsTypeAction0.crmp_type_actionRow
    Dim dv_TypeActionRecu As DataView
    Dim dv_TypeActionEmis As DataView
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Set only by the double-click handlers; OnClosing turns it into the dialog result.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Formulaire_Initialiser()

    End Sub

#Region "Evénements boutons et menus de la fenêtre"

    ''' <summary>
    ''' Escape closes without setting _Btn_OK_clic, so the dialog ends with Abort.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Détection de la pression de la touche ESCape
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
        
    End Sub

    ''' <summary>
    ''' Deciding the result here means every close path, including the window's close box, yields
    ''' either OK or Abort.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        If _Btn_OK_clic = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If
    End Sub

#End Region

#Region "Fonctions de modification du formulaire"
    Private Sub Formulaire_Initialiser()

        ' The grid styles are built before the views exist, and TypeAction_charger_Liste binds the
        ' grids to the views afterwards.
        Action_Init_Grille_Recu()                                           ' Initialisation de la grille des action à recevoir
        Action_Init_Grille_Emis()                                           ' Initialisation de la grille des actions à émettre

        TypeAction_charger_Liste()

        ' Clearing the caption lets Formulaire_Configurer tell whether the caller set a prefix
        ' before configuring.
        Me.Text = ""

    End Sub

    Public Function Formulaire_Configurer() As Boolean
        Dim ret As Boolean = True

        ' If the caller set a title such as "Client", the caption becomes "Client : " followed by
        ' the localized prompt; with no title, only the prompt is shown.
        If Me.Text.Length > 0 Then
            Me.Text = Me.Text & " : "
        End If

        Me.Text = Me.Text & g_Local.GetText("_#0416", "Choisissez une famille et un type d'action")
        Me._row_TypeAction_Choisi = Nothing

        Dim I As Integer
        For I = 0 To Me.bar_ChoixAction.Buttons.Count - 1
            Me.bar_ChoixAction.Buttons(I).Pushed = False
        Next

        ' All buttons are released first so only one stays pushed; for example, family 2 pushes
        ' the button at index 1.
        Me.bar_ChoixAction.Buttons(_Id_choix_Famille_action - 1).Pushed = True
        Me.lbl_Famille_action.Text = g_AppCache.LibFix_FamilleAction(_Id_choix_Famille_action)
        Me.lbl_TypeAction.Text = g_Local.GetText("_#0243", "Famille d'action") & ":"
        Me.lbl_Recu.Text = g_AppCache.LibFix_Recu(_Id_choix_Famille_action)
        Me.lbl_Emis.Text = g_AppCache.LibFix_Emis(_Id_choix_Famille_action)
        
        Call TypeAction_Filtrer_Liste()


        Return ret
    End Function
#End Region

#Region "Fonctions de gestion des grilles"
    Private Sub Action_Init_Grille_Recu()
        Dim nomcolonne As Integer
        Dim vsc(1) As VSDataGridTextBoxColumn
        Dim ts As New DataGridTableStyle

        ' The loop runs once and fills slot 1 only; slot 0 of the two-element array stays empty.
        For nomcolonne = 1 To 1
            vsc(nomcolonne) = New VSDataGridTextBoxColumn(nomcolonne)
            AddHandler vsc(nomcolonne).CellFormat, New VSFormatCellEventHandler(AddressOf Me.Gri_recu_FormatterCellules)
        Next

        With gri_Recu
            .CaptionText = g_Local.GetText("_#0417", "Recu")
            .DataSource = dv_TypeActionRecu
            .DataMember = ""
            .TableStyles.Add(ts)
        End With

        With ts
            .GridColumnStyles.Add(vsc(1))
            .GridLineStyle = DataGridLineStyle.None
            ' The style is only applied when this name matches the bound table's name.
            .MappingName = "crmp_type_action"
            .ReadOnly = True
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .AllowSorting = False
        End With

        With vsc(1)
            .HeaderText = ""
            .MappingName = "lib_type_action"
            .ReadOnly = True
            .Width = 270
        End With

    End Sub

    Private Sub Action_Init_Grille_Emis()
        Dim nomcolonne As Integer
        Dim vsc(1) As VSDataGridTextBoxColumn
        Dim ts As New DataGridTableStyle

        For nomcolonne = 1 To 1
            vsc(nomcolonne) = New VSDataGridTextBoxColumn(nomcolonne)
            AddHandler vsc(nomcolonne).CellFormat, New VSFormatCellEventHandler(AddressOf Me.Gri_emis_FormatterCellules)
        Next

        With gri_Emis
            .CaptionText = ""
            .DataSource = dv_TypeActionEmis
            .DataMember = ""
            .TableStyles.Add(ts)
        End With

        With ts
            .GridColumnStyles.Add(vsc(1))
            .GridLineStyle = DataGridLineStyle.None
            .MappingName = "crmp_type_action"
            .ReadOnly = True
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .AllowSorting = False
        End With

        With vsc(1)
            .HeaderText = ""
            .MappingName = "lib_type_action"
            .ReadOnly = True
            .Width = 270
        End With

    End Sub
    Private Sub TypeAction_charger_Liste()

        ' Two separate views over one table let each grid keep its own filter while both sort by
        ' num_ordre.
        dv_TypeActionRecu = New DataView()
        dv_TypeActionRecu.Table = g_AppCache.ds_TypeAction.crmp_type_action
        dv_TypeActionRecu.Sort = "num_ordre"

        gri_Recu.DataSource = dv_TypeActionRecu
        gri_Recu.DataMember = ""

        dv_TypeActionEmis = New DataView()
        dv_TypeActionEmis.Table = g_AppCache.ds_TypeAction.crmp_type_action
        dv_TypeActionEmis.Sort = "num_ordre"

        gri_Emis.DataSource = dv_TypeActionEmis
        gri_Emis.DataMember = ""

    End Sub

    Private Sub TypeAction_Filtrer_Liste()


        ' For family 3 the filter is "id_famille_action = 3 AND recu = 1 AND id_type_action > 0
        ' AND annule = 0", which drops ids of 0 or below and cancelled rows. The first row is
        ' selected only when the filter leaves at least one row.
        Me.dv_TypeActionRecu.RowFilter = "id_famille_action = " & _Id_choix_Famille_action
        dv_TypeActionRecu.RowFilter &= " AND recu = 1 AND id_type_action > 0 AND annule = 0"
        Me.gri_Recu.UnSelectAllRows()
        If Me.dv_TypeActionRecu.Count > 0 Then Me.gri_Recu.Select(0)

        ' Same filter, but with recu = 0, so each type of the family appears in exactly one of the
        ' two grids.
        Me.dv_TypeActionEmis.RowFilter = "id_famille_action = " & _Id_choix_Famille_action
        dv_TypeActionEmis.RowFilter &= " AND recu = 0 AND id_type_action > 0 AND annule = 0"
        Me.gri_Emis.UnSelectAllRows()
        If Me.dv_TypeActionEmis.Count > 0 Then Me.gri_Emis.Select(0)
    End Sub

#End Region

#Region "Interactions avec les grilles"

    Private Sub gri_recu_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Recu.DoubleClick
        If gri_Recu.CurrentRowIndex = -1 Then Exit Sub
        ' CurrentRowIndex is a position in the filtered and sorted view, so the row is taken
        ' through the view and not the table; -1 means there is no current row.
        _row_TypeAction_Choisi = dv_TypeActionRecu.Item(gri_Recu.CurrentRowIndex).Row
        Me._Btn_OK_clic = True
        Me.Close()

    End Sub
    Private Sub gri_emis_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Emis.DoubleClick
        If gri_Emis.CurrentRowIndex = -1 Then Exit Sub
        _row_TypeAction_Choisi = dv_TypeActionEmis.Item(gri_Emis.CurrentRowIndex).Row
        Me._Btn_OK_clic = True
        Me.Close()

    End Sub

#End Region

#Region "Gestion de l'affichage des grilles"

    ' ====
    '   ==  Formatage des lignes à la volée
    ' ====
    Private Sub Gri_recu_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        ' Colours are applied per cell as each one is drawn, through the grid's own row brushes.
        gri_Recu.SetRowBrushes(e)
    End Sub
    Private Sub Gri_emis_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_Emis.SetRowBrushes(e)
    End Sub

    Private Sub bar_ChoixAction_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles bar_ChoixAction.ButtonClick
        ' The old button is released before the clicked one is pushed. The new id is the clicked
        ' button's index plus one, so the third button gives family 3, and the labels and filters
        ' then follow that id.
        Me.bar_ChoixAction.Buttons(_Id_choix_Famille_action - 1).Pushed = False
        e.Button.Pushed = True
        _Id_choix_Famille_action = Me.bar_ChoixAction.Buttons.IndexOf(e.Button) + 1

        Me.lbl_Famille_action.Text = g_AppCache.LibFix_FamilleAction(_Id_choix_Famille_action)
        Me.lbl_Recu.Text = g_AppCache.LibFix_Recu(_Id_choix_Famille_action)
        Me.lbl_Emis.Text = g_AppCache.LibFix_Emis(_Id_choix_Famille_action)

        Call TypeAction_Filtrer_Liste()
    End Sub
#End Region

End Class
