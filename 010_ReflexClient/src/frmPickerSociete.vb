' Shows a modal list of companies from a dataset supplied by the caller and returns the chosen
' company's id and label. The caller fills ds_ListeSociete and the option fields, calls
' Formulaire_Configurer, shows the form, and reads _Id_Choisi and _Lib_Choisi when DialogResult is
' OK. Configuration binds a DataView over the crmd_societe table to the grid. After that, each
' search, reset or checkbox click rebuilds the view's RowFilter and Sort from the search text, the
' relation-type checkboxes and the options. When the search helper reports an active search, each
' visible row gets a relevance rank, shown as an icon column.
Imports ReflexClient.StorageArea

Imports CalreVo.Kernel
Imports CalreVo.Controls

Partial Public Class frmPickerSociete
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor only prepares the fixed parts: tooltips, search helper, labels, images and
    ''' grid columns. No data is bound until Formulaire_Configurer runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialisation du contrôle des données
        Formulaire_Initialiser()

    End Sub

    'Données retournées par la liste modale
    Public ds_ListeSociete As StorageArea.dsSociete1      'Jeu des sociétés à afficher
    ''' <summary>
    ''' -1 means nothing was chosen. Formulaire_Configurer resets it to -1, and only btn_OK_Click
    ''' sets it to a company id.
    ''' </summary>
    Public _Id_Choisi As Integer = -1              'Identifiant de la société choisie
    Public _Lib_Choisi As String = ""                           'Libellé de la société choisie
    ''' <summary>
    ''' Any value above -1 adds an "id_societe &lt;&gt; value" clause to the filter, so -1 or lower
    ''' turns the exclusion off.
    ''' </summary>
    Public _Option_Id_interdit As Integer = -1              'Option pour interdire un Id dans la liste
    ''' <summary>
    ''' True joins "id_societe = 0" to the filter with addOr, so the internal company stays listed.
    ''' False adds "id_societe &gt; 0" instead, which hides it.
    ''' </summary>
    Public _Option_Voir_Id_zero As Boolean = True           'Option qui autorise la selection du Id zero
    ''' <summary>
    ''' When this names one of the six relation types, Formulaire_Configurer checks only that type's
    ''' box. Any other value restores the remembered boxes, and the boxes are stored again on
    ''' closing only when it equals Tous.
    ''' </summary>
    Public _Option_Id_Type_Relation As eSchemaTypeRelation = 0

    '-- Composants pour la recherche
    Private dv_ListeSociete As System.Data.DataView
    Private _FormulaireCharge As Boolean = False

    '-- Contient les images pour les types de sociétés
    Private ima_Liste As New System.Windows.Forms.ImageList

    ''' <summary>
    ''' Keeps the search state between InitSearchRank and the per-row CalcSearchRank calls, and
    ''' supplies the three reference strings used in the filter.
    ''' </summary>
    Private _oSoundex As claSoundex

    Private _ToolTip As New ToolTip

    '-- Mémoire des choix de type de société pendant la session client
    Private Shared s_memo_chk_Clients As Boolean = True
    ''' <summary>
    ''' These shared flags, together with s_memo_chk_Clients above, live for the whole process and
    ''' are shared by every instance. They are written on closing and read by Formulaire_Configurer,
    ''' so the user's type choices carry over from one picker to the next.
    ''' </summary>
    Private Shared s_memo_chk_Suspects As Boolean = True
    Private Shared s_memo_chk_Prospects As Boolean = True
    Private Shared s_memo_chk_Concurrents As Boolean = True
    Private Shared s_memo_chk_Fournisseurs As Boolean = True
    Private Shared s_memo_chk_Partenaires As Boolean = True

#Region "Initialisation du formulaire"

    ''' <summary>
    ''' Runs once from the constructor. The image list must be filled before Societe_InitGrille
    ''' hands it to the rank column.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        _ToolTip.AutoPopDelay = 2000
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True

        'Recherche : objet d'assistance
        _oSoundex = New claSoundex

        'Localisation des libellés
        Formulaire_Localiser()

        'Catalogue d'images
        Formulaire_Charger_Images()

        'Initialisation des colonnes du DataGrid
        Societe_InitGrille()

    End Sub

    ''' <summary>
    ''' Must be called after ds_ListeSociete is assigned and before the form is shown, because the
    ''' search and checkbox handlers use the DataView it creates.
    ''' </summary>
    Public Sub Formulaire_Configurer()

        'Initialisation du formulaire
        chk_Clients.Checked = False
        chk_Suspects.Checked = False
        chk_Prospects.Checked = False
        chk_Concurrents.Checked = False
        chk_Fournisseurs.Checked = False
        chk_Partenaires.Checked = False
        ' Setting Checked in code does not raise Click, so these assignments do not trigger
        ' chk_Societe_CheckBoxes_Click. The list is filtered once, below.
        Select Case _Option_Id_Type_Relation
            Case eSchemaTypeRelation.Client
                chk_Clients.Checked = True
            Case eSchemaTypeRelation.Suspect
                chk_Suspects.Checked = True
            Case eSchemaTypeRelation.Prospect
                chk_Prospects.Checked = True
            Case eSchemaTypeRelation.Concurrent
                chk_Concurrents.Checked = True
            Case eSchemaTypeRelation.Fournisseur
                chk_Fournisseurs.Checked = True
            Case eSchemaTypeRelation.Partenaire
                chk_Partenaires.Checked = True
            Case Else
                Me.chk_Clients.Checked = s_memo_chk_Clients
                Me.chk_Suspects.Checked = s_memo_chk_Suspects
                Me.chk_Prospects.Checked = s_memo_chk_Prospects
                Me.chk_Concurrents.Checked = s_memo_chk_Concurrents
                Me.chk_Fournisseurs.Checked = s_memo_chk_Fournisseurs
                Me.chk_Partenaires.Checked = s_memo_chk_Partenaires
        End Select

        ' The order matters: Societe_ChargerListe must create the view before
        ' Societe_Filtrer_Liste sets its RowFilter and Sort.
        Me.Societe_ChargerListe()
        Me.Societe_Filtrer_Liste()
        Me.Societe_SelectLigneActuelle()

        ' Clears any choice left from an earlier use of the same instance, so closing without OK
        ' leaves -1.
        _Id_Choisi = -1
        _Lib_Choisi = ""

    End Sub

    ''' <summary>
    ''' Each GetText call passes a key and a French fallback text.
    ''' </summary>
    Private Sub Formulaire_Localiser()

        'Gestion de la locallisation
        Me.Text = g_Local.GetText("_#0093", "Recherche d'une Société")
        Me.chk_Clients.Text = g_Local.GetText("_#1380", "Clients")
        Me.chk_Suspects.Text = g_Local.GetText("_#1381", "Suspects")
        Me.chk_Prospects.Text = g_Local.GetText("_#1382", "Prospects")
        Me.chk_Concurrents.Text = g_Local.GetText("_#0111", "Concurrents")
        Me.chk_Fournisseurs.Text = g_Local.GetText("_#0123", "Fournisseurs")
        Me.chk_Partenaires.Text = g_Local.GetText("_#0109", "Partenaires")
        Me.txt_Rechercher.LabelText = g_Local.GetText("_#0086", "Rechercher")

        Me.btn_OK.Text = g_Local.GetText("_#0087", "Sélectionner")

    End Sub

    Private Sub Formulaire_Charger_Images()

        'Connexion aux ressources du projet
        Dim _resManager As System.Resources.ResourceManager
        _resManager = New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        ' A width of 42 is also given to the rank column when ranks are shown, so one icon fills
        ' the cell.
        ima_Liste.ImageSize = New Size(42, 16)
        With Me.ima_Liste.Images
            .Clear()
            ' The nine images are added in order, so a rank from 0 to 8 maps straight to an image
            ' index. The internal company's forced rank of 8 uses the last image.
            .Add(_resManager.GetObject("rec00sur08"))
            .Add(_resManager.GetObject("rec01sur08"))
            .Add(_resManager.GetObject("rec02sur08"))
            .Add(_resManager.GetObject("rec03sur08"))
            .Add(_resManager.GetObject("rec04sur08"))
            .Add(_resManager.GetObject("rec05sur08"))
            .Add(_resManager.GetObject("rec06sur08"))
            .Add(_resManager.GetObject("rec07sur08"))
            .Add(_resManager.GetObject("rec08sur08"))
        End With

    End Sub

    Protected Overloads Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        ' Setting DialogResult on a modal form closes it, and a caller that tests for OK sees no
        ' selection.
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Abort
        End If

    End Sub

    ''' <summary>
    ''' Remembers the checkboxes only when the caller did not impose a relation type, so a forced
    ''' single-type view does not overwrite the user's usual choice.
    ''' </summary>
    Private Sub frmPickerSociete_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Mémorisation des coches cochés
        'Si pas de filtre type relation appelant
        If _Option_Id_Type_Relation = eSchemaTypeRelation.Tous Then
            s_memo_chk_Clients = chk_Clients.Checked
            s_memo_chk_Suspects = chk_Suspects.Checked
            s_memo_chk_Prospects = chk_Prospects.Checked
            s_memo_chk_Concurrents = chk_Concurrents.Checked
            s_memo_chk_Fournisseurs = chk_Fournisseurs.Checked
            s_memo_chk_Partenaires = chk_Partenaires.Checked
        End If

    End Sub

#End Region

#Region "Gestion des colonnes de la grille des Sociétés"

    Public Sub Societe_InitGrille()

        Const _NumCol = 3

        'Initialiser les colonnes de la grille
        Dim _TableStyle As New DataGridTableStyle
        ' The array spans indexes 0 to 3. Index 0 stays unused, so each slot matches the number
        ' passed to its column's constructor.
        Dim dg_ColStyle(_NumCol) As VSDataGridTextBoxColumn
        Dim i As Integer
        For i = 1 To _NumCol
            dg_ColStyle(i) = New VSDataGridTextBoxColumn(i)
            AddHandler dg_ColStyle(i).CellFormat, AddressOf Societe_FormatterCellules
        Next i

        With Me.gri_ListeSociete
            .CaptionText = "Liste des sociétés"
            .TableStyles.Add(_TableStyle)
        End With

        'Initialiser les colonnes de la table
        With _TableStyle
            ' The grid columns are rank, name and city in that order, so grid column 0 holds the
            ' rank value read by Societe_FormatterCellules.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {dg_ColStyle(1), dg_ColStyle(2), dg_ColStyle(3)})

            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            ' The DataGrid applies a table style only when its MappingName matches the bound
            ' table's name, which here is crmd_societe reached through the DataView.
            .MappingName = "crmd_societe" 'Correspond au nom de la table dans le datagrid

            '-- Pour que le datagrid s'adapte à toute taille de data
            .ReadOnly = True
            .RowHeadersVisible = False

            '-- Autoriser le tri sur la grille
            .AllowSorting = True

        End With

        '------- Rang de pertinence ---------
        With dg_ColStyle(1)
            .HeaderText = g_Local.GetText("_#0014" _
                                        , "Rang")
            .MappingName = "rang"
            ' The rank column starts hidden. Societe_Filtrer_Liste widens it only while a ranked
            ' search is active.
            .Width = 0
            .ReadOnly = True
            .ImageList = Me.ima_Liste

        End With

        '------- Dénomination sociale ---------
        With dg_ColStyle(2)
            .HeaderText = g_Local.GetText("_#0015" _
                                        , "Dénomination sociale")
            .MappingName = "lib_societe"
            .ReadOnly = True
            .Width = 200

        End With

        '------- Ville ---------
        With dg_ColStyle(3)
            .HeaderText = g_Local.GetText("_#0022" _
                                        , "Ville")
            .MappingName = "ville"
            .ReadOnly = True
            .Width = 120

        End With

    End Sub

    Private Sub Societe_ChargerListe()

        'Chargement de la grille des sociétés
        dv_ListeSociete = New DataView()
        dv_ListeSociete.Table = Me.ds_ListeSociete.crmd_societe

        ' Binding the view rather than the table keeps grid row positions equal to view positions.
        ' btn_OK_Click relies on this when it indexes dv_ListeSociete with CurrentRowIndex.
        Me.gri_ListeSociete.DataSource = dv_ListeSociete ' et non Me.ds_ListeSociete.crmd_societe
        Me.gri_ListeSociete.DataMember = ""

    End Sub

    Private Sub Societe_SelectLigneActuelle()

    End Sub

    ''' <summary>
    ''' Called for each cell drawn through the three column styles. Row brushes come from the grid.
    ''' </summary>
    Private Sub Societe_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        Me.gri_ListeSociete.SetRowBrushes(e)
        ' For the rank column, the image index is the row's value in grid column 0. For example,
        ' rang 5 draws the sixth image.
        If e.Column = 1 Then
            e.ImageIndex = CInt(Me.gri_ListeSociete.Item(e.Row, 0))
        End If

    End Sub

    ''' <summary>
    ''' Reuses the OK logic, so a double-click selects the current row and closes the form, and does
    ''' nothing when no row is current.
    ''' </summary>
    Private Sub gri_ListeSociete_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.DoubleClick

        'Sélectionner la ligne pointée, et faire le retour
        btn_OK_Click(sender, New System.EventArgs)

    End Sub

    ''' <summary>
    ''' Shows the clicked cell's text as the grid's tooltip. A null cell leaves the previous tooltip
    ''' in place.
    ''' </summary>
    Private Sub gri_ListeSociete_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.LeftClick

        'Plugins Infozoomer
        If Not IsDBNull(Me.gri_ListeSociete.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeSociete, CStr(Me.gri_ListeSociete.Item(e.Row, e.Column)))
        End If

    End Sub

    ''' <summary>
    ''' Enter on the grid behaves like the OK button.
    ''' </summary>
    Private Sub gri_ListeSociete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeSociete.KeyDown

        'Charger les données de la ligne cliquée si <ENTREE> utilisée
        If e.KeyCode = Keys.Enter Then
            btn_OK_Click(sender, New System.EventArgs)
        End If

    End Sub

#End Region

#Region "Gestion du filtrage de la liste"

    ''' <summary>
    ''' Rebuilds the view's filter and sort from scratch on every call. It adds the search clauses,
    ''' the excluded id, the relation-type clauses, the visibility and cancellation flags, and then
    ''' the rule for id 0.
    ''' </summary>
    Private Sub Societe_Filtrer_Liste()

        Dim _condition As String = ""
        Dim _filtre_chk As String = ""
        Dim _filtre_type As String = ""

        Dim delChxCochee As Boolean = False   'Variable servant à indiquer si au moin une case à cocher est cochée
        Dim drv_Row As System.Data.DataRowView
        Dim dr_Row As StorageArea.dsSociete1.crmd_societeRow

        _filtre_type = ""
        delChxCochee = False

        ' Clears the old selection, because row positions change with the new filter.
        gri_ListeSociete.UnSelectAllRows()

        '-- Compteur de pertinence recherche
        delChxCochee = _oSoundex.InitSearchRank(Me.txt_Rechercher.BoxText)

        '-- Filtre de recherche
        SqlTools.addLikeStartFilter(_condition, _oSoundex.Ref_Exactly, "lib_societe")
        ' The exact reference is matched against the start of the name. The spelling and phonetic
        ' references are matched anywhere inside the soundex column.
        SqlTools.addLikeMidFilter(_condition, _oSoundex.Ref_Spelling, "soundex")
        SqlTools.addLikeMidFilter(_condition, _oSoundex.Ref_Soundex, "soundex")
        If _Option_Id_interdit > -1 Then
            SqlTools.addAnd(_condition, "id_societe <> " & _Option_Id_interdit.ToString)
        End If

        '-- Les relations  
        SqlTools.addCheckedFilter(_filtre_type, _filtre_chk, chk_Suspects.Checked, "id_type_relation", eSchemaTypeRelation.Suspect)
        SqlTools.addCheckedFilter(_filtre_type, _filtre_chk, chk_Prospects.Checked, "id_type_relation", eSchemaTypeRelation.Prospect)
        SqlTools.addCheckedFilter(_filtre_type, _filtre_chk, chk_Clients.Checked, "id_type_relation", eSchemaTypeRelation.Client)
        SqlTools.addCheckedFilter(_filtre_type, _filtre_chk, chk_Fournisseurs.Checked, "id_type_relation", eSchemaTypeRelation.Fournisseur)
        SqlTools.addCheckedFilter(_filtre_type, _filtre_chk, chk_Partenaires.Checked, "id_type_relation", eSchemaTypeRelation.Partenaire)
        SqlTools.addCheckedFilter(_filtre_type, _filtre_chk, chk_Concurrents.Checked, "id_type_relation", eSchemaTypeRelation.Concurrent)

        '-- Rassembler les conditions
        SqlTools.addAnd(_condition, _filtre_type)
        ' Each addAnd narrows the result, so a row must pass the search, the type selection, be
        ' visible and not be cancelled.
        SqlTools.addAnd(_condition, _filtre_chk)
        SqlTools.addAnd(_condition, "filtre_visible = true ")
        SqlTools.addAnd(_condition, "annule = 0")
        ' Grouping the combined condition makes the id 0 rule that follows apply to the whole of
        ' it as one unit.
        _condition = "(" & _condition & ")"

        '-- Inclure la société interne par défaut si aucur filtre
        If _Option_Voir_Id_zero Then
            ' Because of the OR, the internal company row passes even when it fails the search
            ' text or its type box is unchecked.
            SqlTools.addOr(_condition, "id_societe = 0")
        Else
            SqlTools.addAnd(_condition, "id_societe > 0")
        End If

        '-- Exécuter
        Try
            ' Setting the table to case-insensitive comparison makes the LIKE clauses ignore
            ' letter case.
            dv_ListeSociete.Table.CaseSensitive = False
            dv_ListeSociete.RowFilter = _condition

        Catch ex As Exception
            ' A filter expression that the DataView cannot evaluate ends up here, and the list
            ' then shows every row unfiltered.
            dv_ListeSociete.RowFilter = ""
            MsgBox("Erreur interne !")

        End Try

        '-- Gestion du rang de pertinence
        If delChxCochee Then 'Affichage du rang par ordre décroissant

            '-- Affichage du rang de pertinence
            Me.gri_ListeSociete.TableStyles.Item(0).GridColumnStyles.Item(0).Width = ima_Liste.ImageSize.Width
            ' Only rows that pass the new filter are ranked, and the ranks are written into the
            ' caller's dataset table.
            For Each drv_Row In dv_ListeSociete
                dr_Row = CType(drv_Row.Row, StorageArea.dsSociete1.crmd_societeRow)
                ' Rank 8 is the highest image index, so the descending sort keeps id 0 at the top.
                ' Ties among the other rows fall back to name order.
                If dr_Row.id_societe = 0 Then 'Toujours mettre la société interne en première position
                    dr_Row.rang = 8
                Else
                    dr_Row.rang = _oSoundex.CalcSearchRank(dr_Row.lib_societe)
                End If
            Next drv_Row
            dv_ListeSociete.Sort = "rang DESC, lib_societe"

        Else 'Affichage par ordre alphabétique

            '-- Ne pas afficher la colonne du rang de pertinence
            Me.gri_ListeSociete.TableStyles.Item(0).GridColumnStyles.Item(0).Width = 0
            ' With no active search, rows appear in plain alphabetical order, any stored rang
            ' values are ignored and the rank column is hidden.
            dv_ListeSociete.Sort = "lib_societe"
        End If

        'Obliger le refresh du datagrid
        If dv_ListeSociete.Count > 0 Then
            ' Selecting row 0 forces the grid to redraw and makes the first row current, so OK or
            ' Enter picks it.
            Me.gri_ListeSociete.Select(0)
        End If
        ' Focus moves to the OK button, so pressing Enter confirms the highlighted row.
        Me.btn_OK.Select()

    End Sub

    ''' <summary>
    ''' CurrentRowIndex is -1 when the view is empty.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Dim r_Row As StorageArea.dsSociete1.crmd_societeRow

        'Ne rien faire si la liste est vide
        If Me.gri_ListeSociete.CurrentRowIndex = -1 Then Exit Sub

        'Récupérer le Id de la société
        r_Row = CType(dv_ListeSociete.Item(gri_ListeSociete.CurrentRowIndex).Row, StorageArea.dsSociete1.crmd_societeRow)
        ' These two fields are the dialog's result, and this is the only place that writes them.
        _Id_Choisi = r_Row.id_societe
        _Lib_Choisi = r_Row.lib_societe

        'Sortir sur OK
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub btn_Rechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Rechercher.Click

        Me.Societe_Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' Empties the search box, so the next filtering runs with no search text.
    ''' </summary>
    Private Sub btn_InitRechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercher.Click

        'Vider la boite de recherche et rafraichir la liste
        txt_Rechercher.BoxText = ""
        Societe_Filtrer_Liste()

    End Sub

    Private Sub btn_Rechercher_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Rechercher.MouseHover

        _ToolTip.SetToolTip(DirectCast(sender, Control), g_Local.GetText("_#0037" _
                                                    , "Lancer la recherche sur la colonne 'Dénomination sociale'."))

    End Sub

    Private Sub txt_Rechercher_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Rechercher.KeyPress

        ' Character 13 is Enter. It runs the search without a click on the button.
        If e.KeyChar.Equals(ChrW(13)) Then
            Me.Societe_Filtrer_Liste()
        End If

    End Sub

    Private Sub btn_InitRechercher_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btn_InitRechercher.MouseHover

        _ToolTip.SetToolTip(DirectCast(sender, Control), g_Local.GetText("_#0039" _
                                                    , "Réinitialiser la recherche."))

    End Sub

    ''' <summary>
    ''' Click is raised only by user action, not by code setting Checked. Because of this,
    ''' Formulaire_Configurer can set all six boxes without refiltering six times.
    ''' </summary>
    Private Sub chk_Societe_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Clients.Click, chk_Concurrents.Click, chk_Partenaires.Click, chk_Fournisseurs.Click, chk_Suspects.Click, chk_Prospects.Click

        Me.Societe_Filtrer_Liste()

    End Sub

#End Region

End Class
