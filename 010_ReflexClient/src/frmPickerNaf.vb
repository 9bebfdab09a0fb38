Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports System.Windows.Forms
Imports System.Data

Public Class frmPickerNaf

#Region "Variables"

    ' Le dataset qui contient la description de la liste
    Public ds_ListeNaf As StorageArea.dsNaf0

    ' L'id choisi
    Public _Id_Choisi As Int32 = -1
    ' Le code choisi
    Public _Cod_Choisi As String = ""
    ' Le libellé choisi
    Public _Lib_Choisi As String = ""

    ' Le dataview qui alimente la grille
    Private dv_ListeNaf As DataView


    ' Le dataset de la combobox "Section NAF"
    Dim ds_ListeNafDivision As StorageArea.dsNafDivision0

    ' Indicateur d'avancement de chargement du formulaire
    Dim _FormulaireCharge As Boolean = False

    Private _ToolTip As New System.Windows.Forms.ToolTip()

#End Region

#Region "Constructeurs"

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Formulaire_Initialiser()

    End Sub

#End Region

#Region "Form"


    Private Sub Formulaire_Initialiser()

        ' The tip appears after 1 s and disappears after 2 s.
        _ToolTip.AutoPopDelay = 2000
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True

        Formulaire_Localiser()

        Formulaire_Charger_ComboBox()

        Naf_InitGrille()

    End Sub

    Private Sub Formulaire_Localiser()
        '*******************************************************************
        ' Rôle : Cette procedure charge les chaines de caractères du
        '        formulaire en cours et intialise tous les controles du
        '        formulaire.
        ' Argument :
        '   RC : N/S
        '***************************************************************** 

        Me.Text = g_Local.GetText("_#0090", "Recherche d'un code NAF")

        Me.cbo_Sect_Naf.LabelText = g_Local.GetText("_#0676", "Division")
        Me.btn_OK.Text = g_Local.GetText("_#0087", "Sélectionner")

    End Sub

    ''' <summary>
    ''' The caller must assign ds_ListeNaf, and may set _Id_Choisi, before calling this and showing
    ''' the dialog. Otherwise Naf_ChargerListe fails on a null dataset.
    ''' </summary>
    Public Sub Formulaire_Configurer()
        '*******************************************************************
        ' Rôle : Cette procedure charge les informations du
        '        formulaire en cours et intialise tous les controles du
        '        formulaire.
        ' Argument :
        '   RC : N/S
        '***************************************************************** 


        Naf_ChargerListe()

        ' This must run before the reset below, because it reads the _Id_Choisi the caller set to
        ' preselect a row. The reset then leaves -1 and empty strings if the dialog is closed
        ' without a choice.
        Naf_SelectLigneActuelle()

        ' Initialise l'Id_choisi
        _Id_Choisi = -1
        _Cod_Choisi = ""
        _Lib_Choisi = ""

        ' Combobox changes are ignored until this flag is set. Binding the data source and setting
        ' SelectedValue during setup therefore do not filter twice, because
        ' Naf_SelectLigneActuelle filters explicitly.
        _FormulaireCharge = True


    End Sub

    Private Sub Formulaire_Charger_ComboBox()
        '*******************************************************************
        ' Rôle : Charge la combobox principale de tri
        ' Argument :
        '   RC : N/S
        '***************************************************************** 

        ds_ListeNafDivision = New StorageArea.dsNafDivision0
        G_AppCache.Fill_Liste_NafDivision(ds_ListeNafDivision)

        With Me.cbo_Sect_Naf

            .DataSource = Me.ds_ListeNafDivision.crmp_naf_division
            .DisplayMember = "lib_naf_division"
            ' SelectedValue is matched against cod_naf_division when a row is preselected.
            .ValueMember = "cod_naf_division"

        End With

    End Sub

    ''' <summary>
    ''' The grid takes a current row only once its handle exists, so the preselected row, selected
    ''' last, becomes the current one, which OK reads, when the form loads.
    ''' </summary>
    Private Sub frmPickerNaf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim idx As Integer = Me.gri_ListeNaf.GetSelection_LastRowIndex
        If idx > -1 Then Me.gri_ListeNaf.CurrentRowIndex = idx
    End Sub

    Private Sub frmPickerNaf_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Escape Then

            ' Escape ends the dialog with Abort rather than Cancel. KeyPreview lets the form see
            ' the key even when the grid has focus.
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort

        End If

    End Sub

#End Region

#Region "Tableau"

    Private Sub Naf_InitGrille()
        '*******************************************************************
        ' Rôle : Initialise la grille
        ' Argument :
        '   RC : N/S
        '******************************************************************

        Dim ts As New System.Windows.Forms.DataGridTableStyle, i As Int32
        Dim Colonnes(2) As VSDataGridTextBoxColumn
        ' Crée 2 colonnes dans la grille
        For i = 1 To 2
            ' Only indices 1 and 2 are filled, so element 0 stays Nothing.
            Colonnes(i) = New VSDataGridTextBoxColumn(i)
            AddHandler Colonnes(i).CellFormat, AddressOf Naf_FormatterCellules
        Next i
        With Me.gri_ListeNaf
            ' Pas besoin de caption
            .CaptionText = ""
            .TableStyles.Add(ts)
        End With

        With ts
            ' Associe les colonnes au datagridtablestyle
            .GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Colonnes(1), Colonnes(2)})
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' For a DataView source the grid applies a table style only if MappingName matches the
            ' table name, crmp_naf. Otherwise it falls back to default columns.
            .MappingName = "crmp_naf"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = False
        End With

        With Colonnes(1)
            .HeaderText = g_Local.GetText("_#0091", "Code")
            .MappingName = "cod_naf"
            .ReadOnly = True
            .Width = 40
        End With

        With Colonnes(2)
            .HeaderText = g_Local.GetText("_#0092", "Libellé")
            .MappingName = "lib_naf"
            .ReadOnly = True
            .Width = 400
        End With

    End Sub


    Private Sub Naf_ChargerListe()
        '*******************************************************************
        ' Rôle : Charge la dataview qui rempli la grille
        ' Argument :
        '   RC : N/S
        '******************************************************************
        ' Sélectionne la table à utiliser
        Me.dv_ListeNaf = New DataView
        Me.dv_ListeNaf.Table = Me.ds_ListeNaf.crmp_naf
        Me.gri_ListeNaf.DataSource = Me.dv_ListeNaf
        Me.gri_ListeNaf.DataMember = ""

    End Sub

    Private Sub Naf_SelectLigneActuelle()
        '*******************************************************************
        ' Rôle : Charge uniquement la ligne spécifique paramétrée
        ' Argument :
        '   RC : N/S
        '****************************************************************** 
        Dim Ligne As StorageArea.dsNaf0.crmp_nafRow
        Dim idx As Int32
        Ligne = Nothing

        ' A value of -1 means no row is preselected. The grid then shows the whole list sorted by
        ' code.
        If Me._Id_Choisi > -1 Then

            ' Tente de trouver dans le dataset la ligne clé
            Ligne = Me.ds_ListeNaf.crmp_naf.FindByid_naf(CType(Me._Id_Choisi, Int16))

            ' Sélectionne la combobox si la ligne existe
            If Not Ligne Is Nothing Then Me.cbo_Sect_Naf.SelectedValue = Ligne.cod_naf_division

        End If

        ' Force le filtrage au cas où la ligne clé n'existe plus
        Me.Naf_FiltrerListe()

        If Not Ligne Is Nothing Then

            ' Grille : Sélectionne la ligne concernée
            idx = Me.dv_ListeNaf.Find(Ligne.cod_naf)
            If idx > -1 Then
                Me.gri_ListeNaf.Select(idx)
            End If
        End If

    End Sub

    Private Sub Naf_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        '********************************************************* 
        ' Rôle : pilote le placement des couleurs de fond et la remontée
        '        des erreurs de saisie. En mode lecture seule, empêche 
        '        tous ces mécanismes.
        '*********************************************************
        Me.gri_ListeNaf.SetRowBrushes(e)

    End Sub

    Private Sub gri_ListeNaf_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeNaf.DoubleClick
        '*******************************************************************
        ' Rôle : Gère le double-clic sur la grille
        ' Retour : N/S
        ' **************************************************************** 
        Me.btn_OK_Click(sender, New System.EventArgs())

    End Sub

    Private Sub gri_ListeNaf_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeNaf.LeftClick

        ' The tooltip shows the full cell text, which the 400-pixel label column may cut off.
        ' DBNull cells are skipped because CStr would fail on them.
        If Not IsDBNull(Me.gri_ListeNaf.Item(e.Row, e.Column)) Then
            Me._ToolTip.SetToolTip(Me.gri_ListeNaf, CStr(Me.gri_ListeNaf.Item(e.Row, e.Column)))
        End If

    End Sub

    Private Sub gri_ListeNaf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeNaf.KeyDown
        '*******************************************************************
        ' Rôle : Gère la pression sur la touche entrée
        ' Retour : N/S
        ' **************************************************************** 

        ' Sélectionne la ligne si retour chariot
        If e.KeyCode = Keys.Enter Then
            Me.btn_OK_Click(sender, New System.EventArgs())
        End If

    End Sub

#End Region

#Region "Boutons de commandes"


    Private Sub Naf_FiltrerListe()
        '*******************************************************************
        ' Rôle : filtre le dataview et lance le tri
        ' Retour : N/S
        ' **************************************************************** 

        Dim Filtre As String = ""
        Dim Ligne As StorageArea.dsNafDivision0.crmp_naf_divisionRow

        ' Sélectionne le filtre de la recherche
        If Me.cbo_Sect_Naf.SelectedIndex = -1 Then
            Filtre = ""
        Else
            ' The selected index is used directly as a row index. This relies on the combobox
            ' listing divisions in the same order as the table rows.
            Ligne = CType(Me.ds_ListeNafDivision.crmp_naf_division.Rows.Item(Me.cbo_Sect_Naf.SelectedIndex), StorageArea.dsNafDivision0.crmp_naf_divisionRow)
            If Ligne Is Nothing Then
                Filtre = ""
            Else
                ' The code is placed inside quotes as is. A quote inside it makes the filter
                ' invalid, and the Catch then shows all rows.
                Filtre = "cod_naf_division = '" & Ligne.cod_naf_division & "'"
            End If
        End If


        Try
            ' Applique le filtrage non CS

            Me.dv_ListeNaf.Table.CaseSensitive = False
            Me.dv_ListeNaf.RowFilter = Filtre


        Catch
            ' Erreur sur filtrage : remet les filtres à zero
            Me.dv_ListeNaf.RowFilter = ""
            MsgBox("Erreur interne !")
        End Try

        ' Tri de la liste
        Me.dv_ListeNaf.Sort = "cod_naf"


        ' A current row is selected so that Enter or the button has something to return right
        ' after filtering.
        If Me.dv_ListeNaf.Count > 0 Then Me.gri_ListeNaf.Select(0)

        ' Select du bouton OK pour verrouiller le focus
        Me.btn_OK.Select()

    End Sub


    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        '*******************************************************************
        ' Rôle : Sélectionne la ligne
        ' Retour : N/S
        ' **************************************************************** 
        Dim Ligne As StorageArea.dsNaf0.crmp_nafRow

        ' CurrentRowIndex is a position in dv_ListeNaf after filtering and sorting. At -1 nothing
        ' is set, and the dialog stays open.
        If Me.gri_ListeNaf.CurrentRowIndex > -1 Then

            Ligne = CType(Me.dv_ListeNaf.Item(Me.gri_ListeNaf.CurrentRowIndex).Row, StorageArea.dsNaf0.crmp_nafRow)
            Me._Id_Choisi = Ligne.id_naf
            Me._Cod_Choisi = Ligne.cod_naf
            Me._Lib_Choisi = Ligne.lib_naf
            ' Setting DialogResult on a modal form closes it. Callers read the _Choisi fields only
            ' when the result is OK.
            Me.DialogResult = DialogResult.OK

        End If

    End Sub

    Private Sub cbo_sect_naf_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Sect_Naf.SelectedIndexChanged

        ' Exit si formulaire pas encore chargé
        If Not Me._FormulaireCharge Then Exit Sub

        ' Filtre la liste favorite
        Naf_FiltrerListe()

    End Sub

#End Region

End Class
