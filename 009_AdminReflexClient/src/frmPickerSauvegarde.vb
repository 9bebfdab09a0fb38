Option Explicit On 

Imports CalreVo.Controls

Public Class frmPickerSauvegarde

#Region "Déclarations"

    Private _Dossier_Sauvegarde As String
    Private _Nom_Base As String
    Private _Fichier_Choisi As String
    Private ds_Liste As DataSet
    Private dv_Liste As DataView
    Private _FormulaireCharge As Boolean

#End Region

    Public Sub New()

        _Fichier_Choisi = ""
        _FormulaireCharge = False

        '
        ' Requis pour la prise en charge du Concepteur Windows Forms
        '
        InitializeComponent()

        ' This needs the controls created by InitializeComponent.
        Formulaire_Initialiser()
    End Sub


#Region "Propriétés publiques"


    ' _Fichier_Choisi
    Public Property Fichier_Choisi() As String
        Get
            Return _Fichier_Choisi
        End Get
        Set(ByVal Value As String)
            _Fichier_Choisi = Value
        End Set
    End Property

#End Region

#Region "Fonctions privées du formulaire utilisateur"

    Private _ToolTip As New ToolTip

    Private Sub Formulaire_Initialiser()

        _ToolTip.AutoPopDelay = 2000
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True

        Formulaire_Localiser()

        Sauvegarde_InitGrille()

    End Sub

    Public Sub Formulaire_Configurer( _
        ByVal p_DossierSauvegarde As String, _
        ByVal p_NomBase As String)

        ' Call this before showing the dialog. It clears any previous choice and fills the list
        ' into the grid styled in New.
        Me.Text = g_Local.GetText("_#0177", "Choix d'un fichier de sauvegarde")
        _Dossier_Sauvegarde = p_DossierSauvegarde
        _Nom_Base = p_NomBase
        _Fichier_Choisi = ""

        Sauvegarde_Charger_Liste()

        Sauvegarde_Filtrer_Liste()

    End Sub

    Private Sub Formulaire_Localiser()

        btn_OK.Text = g_Local.GetText("_#0178", "Sélectionner")
        btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")

    End Sub

#End Region

#Region "Evénements de contrôles"

    Private Sub gri_Liste_DoubleClick( _
        ByVal sender As Object, _
        ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
        Handles gri_Liste.DoubleClick

        ' Double-click and Enter reuse the OK path, so they share the empty-list check.
        btn_OK_Click(sender, New EventArgs())

    End Sub

    Private Sub gri_Liste_LeftClick( _
        ByVal sender As Object, _
        ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
        Handles gri_Liste.LeftClick

        ' CStr on DBNull throws.
        If Not IsDBNull(gri_Liste(e.Row, e.Column)) Then

            _ToolTip.SetToolTip(gri_Liste, CStr(gri_Liste(e.Row, e.Column)))

        End If

    End Sub


    Private Sub gri_Liste_KeyDown( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles gri_Liste.KeyDown

        ' Valider la ligne sélectionnée
        ' lorsqu'on appuie sur Enter
        If (e.KeyCode = Keys.Enter) Then
            btn_OK_Click(sender, New EventArgs())
        End If

    End Sub

    Protected Overrides Sub OnKeyDown( _
        ByVal e As KeyEventArgs)

        ' Escape gives Abort, like Annuler, not Cancel. Callers must treat Abort as cancel.
        If (e.KeyCode = Keys.Escape) Then Me.DialogResult = Windows.Forms.DialogResult.Abort

    End Sub

#End Region

#Region "Procedures et fonctions de la grille"

#Region "Initialisation de la grille"

    Sub Sauvegarde_InitGrille()

        ' Création des styles de la table
        '---------------------------------
        Dim clsStyleTable As DataGridTableStyle
        clsStyleTable = New DataGridTableStyle

        ' Création des styles de colonne
        '-------------------------------
        Dim arrStylesColonne(0) As VSDataGridTextBoxColumn

        For x As Int32 = 0 To arrStylesColonne.GetUpperBound(0)
            arrStylesColonne(x) = New VSDataGridTextBoxColumn(x)
            AddHandler arrStylesColonne(x).CellFormat, AddressOf Sauvegarde_FormatterCellules
        Next

        ' Définition des propriétés de la dataGrid
        '------------------------------------------
        With gri_Liste

            .CaptionText = ""

            .TableStyles.Add(clsStyleTable)

        End With

        ' Définition des propriétés de style de la table
        '------------------------------------------------
        With clsStyleTable

            .GridColumnStyles.AddRange(arrStylesColonne)

            .GridLineColor = Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = Color.Gold
            .HeaderForeColor = SystemColors.ControlText

            ' This must equal the DataTable name "dt_fichiers", or the grid ignores this style.
            .MappingName = "dt_fichiers"
            .ReadOnly = True

            .RowHeadersVisible = False

            .AllowSorting = True

        End With

        ' Définition des propriétés de style des colonnes
        '-------------------------------------------------

        With arrStylesColonne(0)

            .HeaderText = g_Local.GetText("_#0179", "Fichier")
            ' This must equal the column name added to the table.
            .MappingName = "fichier"
            .ReadOnly = True
            .Width = 300
            .Autosize = True

        End With

        gri_Liste.CalcAutosize()

    End Sub

    Private Sub Sauvegarde_Charger_Liste()

        ' Charge la liste des fichiers de sauvegarde disponibles 
        ' sur le disque

        Dim str_FichierCourant As String
        Dim row_Liste As DataRow
        Dim tbl_Liste As New DataTable("dt_fichiers")

        ' Création de la table de données
        With tbl_Liste
            .Columns.Add("fichier", GetType(System.String))
        End With

        ' Création du dataset
        ds_Liste = New DataSet("ds_fichiers")
        ds_Liste.Tables.Add(tbl_Liste)

        ' Lecture des fichiers dont on va alimenter la grille
        str_FichierCourant = Dir(_Dossier_Sauvegarde & "\" & _Nom_Base & "_*.backup", FileAttribute.ReadOnly)
        ' Dir with no path returns file names only, and "" once no file is left. The mask matches
        ' the names claAppServeur gives its backups of the base "Base": "Base_<date>.backup" and
        ' "Base_<weekday>.backup". FileAttribute.ReadOnly adds read-only files to the normal ones.
        While Not str_FichierCourant = ""

            row_Liste = tbl_Liste.NewRow()

            ' Only the bare file name is stored, so Fichier_Choisi holds no folder. The caller
            ' must join it with the backup folder.
            row_Liste(0) = str_FichierCourant

            tbl_Liste.Rows.Add(row_Liste)

            ' Dir() with no argument continues the search started above. Any other Dir call inside
            ' this loop would restart the listing.
            str_FichierCourant = Dir()

        End While

        ' Création du dataview pour le tri et le filtre
        dv_Liste = New DataView
        dv_Liste.Table = ds_Liste.Tables(0)

        ' Association avec la grille
        gri_Liste.DataSource = dv_Liste
        gri_Liste.DataMember = ""

    End Sub

#End Region

#Region "Mise en forme de la grille"


    Private Sub Sauvegarde_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_Liste.SetRowBrushes(e)

    End Sub

    Private Sub Sauvegarde_Filtrer_Liste()

        dv_Liste.RowFilter = ""
        dv_Liste.Sort = ""

        ' Sélectionne la première ligne
        If dv_Liste.Count > 0 Then gri_Liste.Select(0)

        ' With focus on OK, Enter picks the first row.
        btn_OK.Select()

    End Sub

    Private Function Sauvegarde_Select() As Boolean

        Dim dr As DataRow

        ' Retourner la ligne
        If gri_Liste.CurrentRowIndex = -1 Then
            Return False
        End If

        ' CurrentRowIndex counts rows in the view, so the row is read through dv_Liste. That keeps
        ' the right file after the user sorts by the header.
        dr = dv_Liste.Item(gri_Liste.CurrentRowIndex).Row
        _Fichier_Choisi = CStr(dr.Item(0))

        Return True

    End Function

#End Region

#End Region

#Region "Procedures et fonctions des événements"

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        If Sauvegarde_Select() Then Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click

        Me.DialogResult = Windows.Forms.DialogResult.Abort

    End Sub

#End Region

End Class
