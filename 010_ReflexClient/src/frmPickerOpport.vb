' A modal picker that lists opportunities and returns the one the user chooses. The caller sets
' the public option and filter fields, then calls Formulaire_Configurer with a bag. That loads the
' list once through the application layer and runs Opport_FiltrerListe, which builds a row filter
' for the shared DataView. When search text is present, Opport_FiltrerListe also ranks the rows
' with the soundex helper. Search and filter controls all re-run that filter. OK, Enter or a
' double-click copies the current row into the public return fields and sets DialogResult to OK,
' while Escape sets Abort.
Option Explicit On 

Imports CalreVo.Controls
Imports CalreVo.Kernel

Public Class frmPickerOpport

#Region "Constructeurs et initialisations"

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()

    End Sub

    ''' <summary>
    ''' Order matters here: the soundex helper must exist before any filtering, and the grid style
    ''' built by Opport_InitGrille must exist before Opport_FiltrerListe sets the width of its first
    ''' column.
    ''' </summary>
    Private Sub Formulaire_Initialiser()
        ' Tooltip
        _ToolTip.AutoPopDelay = 2000
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True

        ' soundex
        _oSoundex = New claSoundex

        Formulaire_Localiser()
        Formulaire_Charger_Images()
        Opport_InitGrille()

    End Sub

    ''' <summary>
    ''' _Id_Societe_Filtre must be set before this call, because only a value above zero shows and
    ''' checks the company checkbox. The list is fetched only while ds_ListeOpport is Nothing, so a
    ''' reused form keeps its rows. The return fields are reset at the end so an earlier choice does
    ''' not survive into a new search.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_Bag As StorageArea.claBag)

        _oBag = p_Bag

        If _Id_Societe_Filtre > 0 Then
            chk_Filtre_Societe.Checked = True
            chk_Filtre_Societe.Visible = True
            chk_Filtre_Societe.Text = [Global].g_Local.GetText("_#0411", "Voir seulement les opportunités de : %1", New String() {_Lib_Societe_Filtre})
        Else
            chk_Filtre_Societe.Checked = False
            chk_Filtre_Societe.Visible = False
        End If

        If ds_ListeOpport Is Nothing Then
            Opport_Charger_Liste()
        End If

        Opport_FiltrerListe()

        'Initialisation avant recherche : 
        _Id_Choisi = -1
        _Lib_Choisi = ""
    End Sub

    ''' <summary>
    ''' Each caption is looked up by key, with the French text as the fallback.
    ''' </summary>
    Private Sub Formulaire_Localiser()
        ' Traduction des libellés :
        Me.Text = g_Local.GetText("_#0412", "Recherche d'une opportunité")
        txt_Rechercher.LabelText = g_Local.GetText("_#0086", "Rechercher") & " :"
        chk_Filtre_Cloture.Text = g_Local.GetText("_#0458", "Voir les opportunités cloturées")
        btn_OK.Text = g_Local.GetText("_#0087", "Sélectionner")
    End Sub

    ''' <summary>
    ''' The nine images are added in order, so index n shows image rec0n. Opport_FormatterCellules
    ''' uses a row's rank as the image index, so ranks are expected to lie between 0 and 8.
    ''' </summary>
    Private Sub Formulaire_Charger_Images()
        Dim resMng As System.Resources.ResourceManager
        resMng = New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType.Assembly)

        ima_Liste.ImageSize = New Size(42, 16)

        'ajout d'images à la collection
        With ima_Liste.Images
            .Clear()
            .Add(resMng.GetObject("rec00sur08"))
            .Add(resMng.GetObject("rec01sur08"))
            .Add(resMng.GetObject("rec02sur08"))
            .Add(resMng.GetObject("rec03sur08"))
            .Add(resMng.GetObject("rec04sur08"))
            .Add(resMng.GetObject("rec05sur08"))
            .Add(resMng.GetObject("rec06sur08"))
            .Add(resMng.GetObject("rec07sur08"))
            .Add(resMng.GetObject("rec08sur08"))
        End With

    End Sub

#End Region


#Region " Gestion du clavier "
    ''' <summary>
    ''' Escape ends the picker with Abort rather than Cancel, and leaves the return fields
    ''' unchanged.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Windows.Forms.Keys.Escape Then
            'Annulation du Picking
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If

    End Sub

#End Region

#Region " Gestion de la liste des opport "

    ''' <summary>
    ''' When set above -1, the opportunity with this id is removed from the list. When
    ''' _Option_Voir_Id_zero is True, the row with id 0 is added back through an OR clause.
    ''' </summary>
    Public _Option_Id_interdit As Integer = -1
    Public _Option_Voir_Id_zero As Boolean = True

    'Variables de retour de la valeur choisie :
    Public _Id_Choisi As Integer = -1
    Public _Lib_Choisi As String = ""

    'Variables de filtre des documents
    Public _Id_Societe_Filtre As Integer
    Public _Lib_Societe_Filtre As String

    'Informations de société pour la création éventuelle du contact

    Public _Lib_Societe As String = ""
    Public _Id_Societe As Integer = -1

    'Nouveaux champs
    Public _Id_Etablis As Integer = -1
    ''' <summary>
    ''' The contact id is kept as a string, so the default is the text "-1".
    ''' </summary>
    Public _Id_Contact As String = CStr(-1)


    Private _oBag As StorageArea.claBag
    Public ds_ListeOpport As StorageArea.dsOpport1
    Private dv_ListeOpport As DataView
    Private _App_Opport As AppLayer.claAppOpport

    Private Sub Opport_Configurer()
        If ds_ListeOpport Is Nothing Then
            Opport_Charger_Liste()
        End If

        Opport_InitGrille()
        Opport_FiltrerListe()
    End Sub

    ''' <summary>
    ''' Array slot 0 is unused, so columns are built for indexes 1 to 3, and each index is passed to
    ''' its column's constructor. The rank column starts at width 0 and is only widened in search
    ''' mode.
    ''' </summary>
    Public Sub Opport_InitGrille()
        Dim myDgTs As New DataGridTableStyle
        Dim myDgTc(3) As VSDataGridTextBoxColumn
        Dim i As Integer

        For i = 1 To 3
            myDgTc(i) = New VSDataGridTextBoxColumn(i)
            AddHandler myDgTc(i).CellFormat, AddressOf Opport_FormatterCellules
        Next

        With gri_ListeOpport
            .CaptionText = ""
            .TableStyles.Add(myDgTs)
        End With
        With myDgTs
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {myDgTc(1), myDgTc(2), myDgTc(3)})
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_Opport_info"
            .ReadOnly = True
            .RowHeadersVisible = False

            .AllowSorting = True
        End With

        'initialisation de la colonne des images
        With myDgTc(1)
            .HeaderText = [Global].g_Local.GetText("_#0014", "Rang")
            .MappingName = "rang"
            .Width = 0
            .ReadOnly = True
            .ImageList = ima_Liste
        End With

        'initialisation de la colonne Objet
        With myDgTc(2)
            .HeaderText = [Global].g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .ReadOnly = True
            .Width = 160
        End With

        'initialisation de la colonne Libelle société
        With myDgTc(3)
            .HeaderText = [Global].g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .ReadOnly = True
            .Width = 160
        End With
    End Sub

    ''' <summary>
    ''' This needs _oBag to be set first. It fills the typed data set through the application layer
    ''' and binds the grid straight to a DataView over the info table, using an empty DataMember.
    ''' </summary>
    Private Sub Opport_Charger_Liste()
        _App_Opport = New AppLayer.claAppOpport(_oBag)
        ds_ListeOpport = New StorageArea.dsOpport1
        _App_Opport.Fill_Liste_Opport(ds_ListeOpport)
        dv_ListeOpport = New DataView
        dv_ListeOpport.Table = ds_ListeOpport.crmd_opport_info
        gri_ListeOpport.DataSource = dv_ListeOpport
        gri_ListeOpport.DataMember = ""
    End Sub

    ''' <summary>
    ''' For column 1, the cell shows the image whose index is the value in grid column 0 of the same
    ''' row, which is the rank.
    ''' </summary>
    Private Sub Opport_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeOpport.SetRowBrushes(e)

        If e.Column = 1 Then
            e.ImageIndex = CInt(gri_ListeOpport.Item(e.Row, 0))
        End If

    End Sub

    Private Sub gri_ListeOpport_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpport.DoubleClick
        btn_OK_Click(sender, New System.EventArgs)
    End Sub

    Private _ToolTip As New ToolTip

    ''' <summary>
    ''' DBNull cells are skipped because CStr throws on DBNull.
    ''' </summary>
    Private Sub gri_ListeOpport_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpport.LeftClick
        If Not (IsDBNull(gri_ListeOpport.Item(e.Row, e.Column))) Then
            _ToolTip.SetToolTip(gri_ListeOpport, CStr(gri_ListeOpport.Item(e.Row, e.Column)))
        End If
    End Sub

    Private Sub gri_ListeOpport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpport.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            'Validation du Picking
            btn_OK_Click(sender, New EventArgs)
        End If
    End Sub


    ''' <summary>
    ''' This rebuilds the whole filter and sort from the current controls every time it runs.
    ''' Search, the reset button, Enter in the search box and both checkboxes all call it.
    ''' </summary>
    Private Sub Opport_FiltrerListe()
        Dim strFiltre As String = ""
        Dim rowView As DataRowView
        Dim row As StorageArea.dsOpport1.crmd_opport_infoRow
        Dim iSearchRankObjet As Integer, iSearchRankLibelle As Integer
        Dim bModeRecherche As Boolean = False

        gri_ListeOpport.UnSelectAllRows()

        ' soundex
        bModeRecherche = _oSoundex.InitSearchRank(txt_Rechercher.BoxText)

        ' InitSearchRank prepares the helper from the search text and reports whether ranking
        ' applies. Ref_Exactly then becomes a starts-with condition on both objet and lib_societe.
        SqlTools.addLikeStartFilter(strFiltre, _oSoundex.Ref_Exactly, New String() {"objet", "lib_societe"})
        If chk_Filtre_Societe.Checked Then
            SqlTools.addAnd(strFiltre, "id_societe = " & _Id_Societe_Filtre.ToString)
        End If
        If _Option_Id_interdit > -1 Then
            SqlTools.addAnd(strFiltre, "id_opport <> " & _Option_Id_interdit.ToString)
        End If
        ' When checked, every state from 0 upward is shown; otherwise only state 0.
        If chk_Filtre_Cloture.Checked Then
            SqlTools.addAnd(strFiltre, "id_etat_opport >= 0")
        Else
            SqlTools.addAnd(strFiltre, "id_etat_opport = 0")
        End If

        ' création avec une filtre sur les opport non visible (hors Opport info personnel)
        SqlTools.addAnd(strFiltre, "filtre_visible = true ")

        SqlTools.addAnd(strFiltre, "annule = 0")

        'l'utilisateur doit toujours avoir la possibilité de choisir une opport vide : 
        If _Option_Voir_Id_zero Then
            ' This clause is added last, after all the AND conditions.
            SqlTools.addOr(strFiltre, "id_opport = 0")
        End If

        ' With CaseSensitive off, the LIKE match ignores case. If the filter expression is
        ' rejected, the filter is cleared, so the full list shows after the message.
        Try
            dv_ListeOpport.Table.CaseSensitive = False
            dv_ListeOpport.RowFilter = strFiltre
        Catch
            dv_ListeOpport.RowFilter = ""
            MsgBox("Erreur interne !")
        End Try

        ' In search mode, the rank column is widened to the image width of 42. Each visible row
        ' gets the higher of its two ranks: for example, objet 5 and société 3 give rang 5. The
        ' rows are then sorted by rank descending, with objet breaking ties.
        If bModeRecherche Then
            'Passage en mode recherche
            gri_ListeOpport.TableStyles(0).GridColumnStyles(0).Width = ima_Liste.ImageSize.Width
            For Each rowView In dv_ListeOpport
                row = DirectCast(rowView.Row, StorageArea.dsOpport1.crmd_opport_infoRow)
                iSearchRankObjet = _oSoundex.CalcSearchRank(row.objet)
                iSearchRankLibelle = _oSoundex.CalcSearchRank(row.lib_societe)
                row.rang = CInt(IIf(iSearchRankObjet > iSearchRankLibelle, iSearchRankObjet, iSearchRankLibelle))
            Next
            dv_ListeOpport.Sort = "rang DESC, objet"
        Else
            gri_ListeOpport.TableStyles(0).GridColumnStyles(0).Width = 0
            dv_ListeOpport.Sort = "objet"
        End If

        ' The first row is preselected when any row exists, and focus moves to OK so Enter on the
        ' button picks it.
        If dv_ListeOpport.Count > 0 Then gri_ListeOpport.Select(0)
        btn_OK.Select()
    End Sub

#End Region

#Region " Gestion des boutons de saisie "

    ''' <summary>
    ''' CurrentRowIndex is -1 when no row is current, and the dialog then stays open. Otherwise, the
    ''' index is read against dv_ListeOpport, the same filtered and sorted view the grid shows.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        If gri_ListeOpport.CurrentRowIndex = -1 Then
            Exit Sub

        Else
            Dim selectedRow As ReflexClient.StorageArea.dsOpport1.crmd_opport_infoRow

            'IL y a une ligne de selectionnée
            selectedRow = DirectCast(dv_ListeOpport.Item(gri_ListeOpport.CurrentRowIndex).Row, ReflexClient.StorageArea.dsOpport1.crmd_opport_infoRow)

            _Id_Choisi = selectedRow.id_opport
            _Lib_Choisi = selectedRow.objet

            _Id_Societe = selectedRow.id_societe
            _Lib_Societe = selectedRow.lib_societe

            'les champs caché
            _Id_Etablis = selectedRow.id_etablissement
            _Id_Contact = CStr(selectedRow.id_contact)

            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    Private Sub btn_Rechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Rechercher.Click
        Opport_FiltrerListe()
    End Sub

    ''' <summary>
    ''' Emptying the text turns search mode off, so the rank column is hidden again and the list
    ''' returns to objet order.
    ''' </summary>
    Private Sub btn_InitRechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercher.Click
        txt_Rechercher.BoxText = ""
        Opport_FiltrerListe()
    End Sub

#End Region

    Private Sub btn_Rechercher_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Rechercher.MouseHover
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0146", "Lancer la recherche sur les colonnes 'Objet' et 'Société'."))
    End Sub

    Private Sub txt_Rechercher_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Rechercher.KeyPress
        ' Chr(13) is the Enter key, so pressing Enter runs the search without the button.
        If e.KeyChar.Equals(Chr(13)) Then Opport_FiltrerListe()
    End Sub

    Private Sub btn_InitRechercher_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercher.MouseHover
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0039", "Réinitialiser la recherche."))
    End Sub

    Private _FormulaireCharge As Boolean = False
    Private ima_Liste As New ImageList
    Private _oSoundex As claSoundex

    ''' <summary>
    ''' This single handler serves both checkboxes, since either one changes the filter.
    ''' </summary>
    Private Sub chk_Filtre_Cloture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Filtre_Cloture.Click, chk_Filtre_Societe.Click
        Opport_FiltrerListe()
    End Sub

End Class
