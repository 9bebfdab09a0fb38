' Shows a modal picker that lists establishments, groups, users or projects in one grid and hands
' the chosen row's id and label back to the caller through public fields. The caller creates the
' form, may preset the public fields, then calls Formulaire_Configurer with a bag and a table
' kind. That call sends control to the matching *_Configurer routine, which loads the list through
' its application-layer class, styles the grid, binds a DataView and filters it. Confirming by
' button, double-click or Enter runs the matching *_Select routine, which copies the current row
' into _Id_Choisi and _Lib_Choisi. For projects only, the form also offers a text search and a
' toolbar to create, edit or delete a project, and each of these reloads the list afterwards.
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Kernel.SqlTools
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class frmPickerStandard

#Region "Attributs"

    'Structures de données
    Public ds_ListeEtablis As dsEtablissement1
    Public ds_ListeGroupe As dsGroupe1
    ''' <summary>
    ''' Private, unlike the other lists, so a caller cannot preload it; User_Configurer fills it on
    ''' first use.
    ''' </summary>
    Private ds_ListeUser As dsUser1
    ''' <summary>
    ''' Rebuilt on every project load, so any list a caller assigns here is replaced by
    ''' Projet_Charger_Liste.
    ''' </summary>
    Public ds_ListeProjet As dsProjet1

    'Propriétés
    'NB Ne pas utiliser de property, sinon on ne peut pas affecter de valeur à la Property depuis l'extérieur
    'en raison du fait qu'il n'y a pas de variable associée au type des valeurs
    Public _Id_Societe As Integer = -1 'Utilisé depuis dialog société
    ''' <summary>
    ''' When non-empty, Projet_Charger_Liste writes this text into the label of the project whose id
    ''' is 0 after each load.
    ''' </summary>
    Public _Item0Text As String = "" 'Utilisé depuis dialog tache
    ''' <summary>
    ''' Read only by Projet_Configurer to show or hide the project toolbar, so it has to be set
    ''' before Formulaire_Configurer.
    ''' </summary>
    Public _BarreOutilsVisible As Boolean = False
    ''' <summary>
    ''' Result of the picker, and for projects also an input: Projet_Configurer positions the grid
    ''' on this id, then Formulaire_Configurer resets it to -1. It stays -1 unless a row is
    ''' confirmed.
    ''' </summary>
    Public _Id_Choisi As Integer = -1
    Public _Lib_Choisi As String = ""

    'Objet local
    Private _oBag As claBag

    'Couche application
    Private _App_Etablis As claAppEtablis
    Private _App_Groupe As claAppGroupe
    Private _App_User As claAppUser
    Private _App_Projet As claAppProjet

    'Data view
    Private dv_Liste As DataView

    'Images
    Private ima_Liste As New ImageList

    'Variables techniques
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Chooses which branch each dispatching handler takes; it stays at its default value until
    ''' Formulaire_Configurer assigns it.
    ''' </summary>
    Private _Table As eSchemaTable
    Private _ToolTip As New ToolTip

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must run after InitializeComponent because it sets text on designer-created controls
        ' such as btn_OK and txt_Rechercher.
        Formulaire_Initialiser()

    End Sub

#End Region

#Region "Initialisation interface"

    Private Sub Formulaire_Initialiser()

        'Préparation des ToolTipText
        _ToolTip.AutoPopDelay = 2000
        _ToolTip.InitialDelay = 1000
        _ToolTip.ReshowDelay = 500
        _ToolTip.ShowAlways = True

        Formulaire_Localiser()
        Formulaire_Charger_Images()

    End Sub

    ''' <summary>
    ''' Entry point that callers must use before ShowDialog; it stores the bag and table kind that
    ''' every later handler reads.
    ''' </summary>
    Public Sub Formulaire_Configurer(ByVal p_oBag As claBag, ByVal p_Table As eSchemaTable)

        _oBag = p_oBag
        _Table = p_Table


        ' Each branch sets the caption, the visible panels, the grid and the data for one table
        ' kind; any other kind only sets DialogResult to Abort and leaves the grid unbound.
        Select Case _Table

            Case eSchemaTable.crmd_etablissement
                Etablis_Configurer()

            Case eSchemaTable.crmd_groupe
                Groupe_Configurer()

            Case eSchemaTable.crmp_user
                User_Configurer()

            Case eSchemaTable.crmd_projet
                Projet_Configurer()

            Case Else
                DialogResult = Windows.Forms.DialogResult.Abort

        End Select

        ' Runs after the branch, so for projects the caller's preset id has already been used by
        ' Projet_Positionner. Example: caller sets 12, the row with id 12 is selected, the field
        ' drops to -1, and confirming writes 12 back through Projet_Select.
        _Id_Choisi = -1
        _Lib_Choisi = ""

    End Sub

    Private Sub Formulaire_Localiser()

        ' g_Local.GetText takes a text key and a French default; all visible captions in this form
        ' go through it.
        btn_OK.Text = g_Local.GetText("_#0087", "Sélectionner")
        txt_Rechercher.LabelText = g_Local.GetText("_#0086", "Rechercher")

    End Sub

    Private Sub Formulaire_Charger_Images()
        ' Images are loaded in order, so image index n comes from resource "rec0nsur08", for n
        ' from 0 to 8.
        Dim rmImage As New Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        ima_Liste.ImageSize = New Size(42, 16)
        With ima_Liste.Images
            .Clear()
            .Add(rmImage.GetObject("rec00sur08"))
            .Add(rmImage.GetObject("rec01sur08"))
            .Add(rmImage.GetObject("rec02sur08"))
            .Add(rmImage.GetObject("rec03sur08"))
            .Add(rmImage.GetObject("rec04sur08"))
            .Add(rmImage.GetObject("rec05sur08"))
            .Add(rmImage.GetObject("rec06sur08"))
            .Add(rmImage.GetObject("rec07sur08"))
            .Add(rmImage.GetObject("rec08sur08"))
        End With

    End Sub

#End Region

#Region "Evenements vus de l'IHM"

    Private Sub gri_Liste_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Liste.DoubleClick

        ' Double-click reuses the OK path, so it both records the row and closes with OK.
        btn_OK_Click(sender, New EventArgs)

    End Sub

    Private Sub gri_Liste_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Liste.LeftClick

        ' DBNull is skipped because converting it to String with CType would throw; only non-null
        ' cell text becomes the grid tooltip.
        If Not IsDBNull(gri_Liste.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_Liste, CType(gri_Liste.Item(e.Row, e.Column), String))
        End If

    End Sub

    Private Sub gri_Liste_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_Liste.KeyDown

        If e.KeyCode = Keys.Enter Then
            btn_OK_Click(sender, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Escape anywhere on the form sets DialogResult to Abort, which closes the modal form without
    ''' touching _Id_Choisi.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Escape Then
            DialogResult = Windows.Forms.DialogResult.Abort
        End If

    End Sub

    ''' <summary>
    ''' Records the current row for the active table kind, then closes with OK. OK is set even when
    ''' the grid was empty, in which case _Id_Choisi is still -1, so callers must test the id as
    ''' well as the result.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Select Case _Table
            Case eSchemaTable.crmd_etablissement
                Etablis_Select()
            Case eSchemaTable.crmd_groupe
                Groupe_Select()
            Case eSchemaTable.crmp_user
                User_Select()
            Case eSchemaTable.crmd_projet
                Projet_Select()
        End Select

        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Only the project kind reacts to the toolbar buttons; for other kinds the toolbar is hidden
    ''' and these handlers do nothing.
    ''' </summary>
    Private Sub btn_ts_Outils_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Nouveau.Click
        Select Case _Table
            Case eSchemaTable.crmd_projet
                Projet_Nouveau()
        End Select

    End Sub

    Private Sub btn_ts_Outils_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Modifier.Click
        Select Case _Table
            Case eSchemaTable.crmd_projet
                Projet_Modifier()
        End Select
    End Sub

    Private Sub btn_ts_Outils_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Supprimer.Click
        Select Case _Table
            Case eSchemaTable.crmd_projet
                Projet_Supprimer()
        End Select
    End Sub

    ''' <summary>
    ''' Searching only applies to projects, which is also the only kind that shows pan_Recherche.
    ''' </summary>
    Private Sub btn_Rechercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Rechercher.Click

        Select Case _Table
            Case eSchemaTable.crmd_projet
                Projet_FiltrerListe()
        End Select

    End Sub

    Private Sub btn_InitRechercher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercher.Click

        ' Clearing the text before running the search makes Projet_FiltrerListe fall back to the
        ' base filter alone.
        txt_Rechercher.BoxText = ""
        btn_Rechercher_Click(sender, e)

    End Sub

    Private Sub btn_Rechercher_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Rechercher.MouseHover

        _ToolTip.SetToolTip(sender, _
                            g_Local.GetText("_#0037", _
                                            "Lancer la recherche sur la colonne 'Dénomination sociale'."))

    End Sub

    Private Sub txt_Rechercher_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Rechercher.KeyPress

        ' Chr(13) is the Enter key, so pressing Enter in the search box runs the same search as
        ' the button.
        If e.KeyChar.Equals(Chr(13)) Then
            btn_Rechercher_Click(sender, e)
        End If

    End Sub

    Private Sub btn_InitRechercher_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercher.MouseHover

        _ToolTip.SetToolTip(sender, _
                            g_Local.GetText("_#0039", _
                                            "Réinitialiser la recherche."))

    End Sub

#End Region

#Region "Gestion Etablissements"

    ''' <summary>
    ''' The list is loaded only when absent, so a caller-supplied ds_ListeEtablis is shown as given,
    ''' still filtered on annule.
    ''' </summary>
    Private Sub Etablis_Configurer()

        Me.Text = g_Local.GetText("_#0094", "Recherche d'un établissement")

        pan_Recherche.Visible = False
        ts_Outils.Visible = False

        'Chargement de la liste des établissements si elle n'existe pas
        If ds_ListeEtablis Is Nothing Then
            Etablis_Charger_Liste()
        End If

        'Préparation de la grille
        Etablis_InitGrille()

        'Filtrage de la liste
        Etablis_FiltrerListe()

    End Sub

    Sub Etablis_InitGrille()

        Dim rstGrilleStyleListe As New System.Windows.Forms.DataGridTableStyle
        ' Declared with upper bound 2, giving slots 0 to 2; only slots 1 and 2 are created and
        ' added to the style.
        Dim clnToggle(2) As VSDataGridTextBoxColumn

        'Preparation des colonnes SAUF colonne non permise
        For iLoop As Integer = 1 To 2
            clnToggle(iLoop) = New VSDataGridTextBoxColumn(iLoop)
            AddHandler clnToggle(iLoop).CellFormat, AddressOf Etablis_FormatterCellules
        Next iLoop

        With gri_Liste
            .CaptionText = ""
            ' The style's MappingName must equal the bound table's name for the DataGrid to apply
            ' these columns instead of default ones.
            .TableStyles.Add(rstGrilleStyleListe)
        End With

        'Style de la grille
        With rstGrilleStyleListe
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {clnToggle(1), clnToggle(2)})
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_etablissement"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Nom établissement
        With clnToggle(1)
            .HeaderText = g_Local.GetText("_#0080", "Nom établissement")
            .MappingName = "lib_etablis"
            .ReadOnly = True
            .Width = 170
            .Autosize = True
        End With

        'Ville
        With clnToggle(2)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .ReadOnly = True
            .Width = 120
        End With

        'Calcul de l'autosize
        gri_Liste.CalcAutosize()

        'Relier Grille et DataSource
        dv_Liste = New DataView
        ' The view wraps the typed table, so the filter and sort set later act on this view and
        ' the grid shows the result.
        dv_Liste.Table = ds_ListeEtablis.crmd_etablissement
        gri_Liste.DataSource = dv_Liste
        gri_Liste.DataMember = ""


    End Sub

    Private Sub Etablis_Charger_Liste()

        _App_Etablis = New claAppEtablis(_oBag)
        ds_ListeEtablis = New dsEtablissement1

        _App_Etablis.Fill_Liste_Etablis(ds_ListeEtablis, _Id_Societe)

    End Sub

    Private Sub Etablis_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        ' Every visible cell is formatted through the grid's own row-brush routine; the same
        ' pattern is used for all four kinds.
        gri_Liste.SetRowBrushes(e)

    End Sub

    Private Sub Etablis_FiltrerListe()

        ' Keeps only rows whose annule column is 0, sorted by establishment name; the first row is
        ' then selected when the view is not empty.
        dv_Liste.RowFilter = " annule = 0 "
        dv_Liste.Sort = "lib_etablis"

        If dv_Liste.Count > 0 Then
            gri_Liste.Select(0)
        End If

        'Positionnement sur bouton sélectionner
        btn_OK.Select()

    End Sub

    Private Sub Etablis_Select()

        Dim rowSelect As dsEtablissement1.crmd_etablissementRow

        'Si grille vide, alors rien
        If gri_Liste.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        'Détermination de l'établissement sélectionné
        rowSelect = CType(dv_Liste.Item(gri_Liste.CurrentRowIndex).Row, dsEtablissement1.crmd_etablissementRow)

        'Récupération de l'id
        _Id_Choisi = rowSelect.id_etablissement
        _Lib_Choisi = rowSelect.lib_etablis

    End Sub

#End Region

#Region "Gestion Groupes"

    Private Sub Groupe_Configurer()

        Me.Text = g_Local.GetText("_#0098", "Recherche d'un groupe")

        pan_Recherche.Visible = False
        ts_Outils.Visible = False

        'Chargement de la liste des groupes si elle n'existe pas
        If ds_ListeGroupe Is Nothing Then
            ' Same lazy load as for establishments, with no company filter passed to the
            ' application layer.
            Groupe_Charger_Liste()
        End If

        'Préparation de la grille
        Groupe_InitGrille()

        'Filtrage de la liste
        Groupe_FiltrerListe()

    End Sub

    Sub Groupe_InitGrille()

        Dim rstGrilleStyleListe As New System.Windows.Forms.DataGridTableStyle
        Dim clnToggle(2) As VSDataGridTextBoxColumn

        'Preparation des colonnes SAUF colonne non permise
        For iLoop As Integer = 1 To 2
            clnToggle(iLoop) = New VSDataGridTextBoxColumn(iLoop)
            AddHandler clnToggle(iLoop).CellFormat, AddressOf Groupe_FormatterCellules
        Next iLoop

        With gri_Liste
            .CaptionText = ""
            .TableStyles.Add(rstGrilleStyleListe)
        End With

        'Style de la grille
        With rstGrilleStyleListe
            ' Same layout as the establishment grid, with the group name and nationality columns.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {clnToggle(1), clnToggle(2)})
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_Groupe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Nom groupe
        With clnToggle(1)
            .HeaderText = g_Local.GetText("_#0032", "Nom du groupe")
            .MappingName = "lib_Groupe"
            .ReadOnly = True
            .Width = 190
            .Autosize = True
        End With

        'Nationalité
        With clnToggle(2)
            .HeaderText = g_Local.GetText("_#0033", "Nationalité")
            .MappingName = "lib_nationalite"
            .ReadOnly = True
            .Width = 100
        End With

        'Calcul de l'autosize
        gri_Liste.CalcAutosize()

        'Relier Grille et DataSource
        dv_Liste = New DataView
        dv_Liste.Table = ds_ListeGroupe.crmd_groupe
        gri_Liste.DataSource = dv_Liste
        gri_Liste.DataMember = ""


    End Sub

    Private Sub Groupe_Charger_Liste()

        _App_Groupe = New claAppGroupe(_oBag)
        ds_ListeGroupe = New dsGroupe1

        _App_Groupe.Fill_Liste_Groupe(ds_ListeGroupe)

    End Sub

    Private Sub Groupe_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_Liste.SetRowBrushes(e)

    End Sub

    Private Sub Groupe_FiltrerListe()

        ' Hides rows with annule not 0 and sorts on the group name before selecting the first row.
        dv_Liste.RowFilter = "annule = 0"
        dv_Liste.Sort = "lib_Groupe"

        If dv_Liste.Count > 0 Then
            gri_Liste.Select(0)
        End If

        'Positionnement sur bouton sélectionner
        btn_OK.Select()

    End Sub

    Private Sub Groupe_Select()

        Dim rowSelect As dsGroupe1.crmd_groupeRow

        'Si grille vide, alors rien
        If gri_Liste.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        'Détermination du groupe sélectionné
        rowSelect = CType(dv_Liste.Item(gri_Liste.CurrentRowIndex).Row, dsGroupe1.crmd_groupeRow)

        'Récupération de l'id
        _Id_Choisi = rowSelect.id_groupe
        _Lib_Choisi = rowSelect.lib_groupe

    End Sub

#End Region

#Region "Gestion Users"

    Private Sub User_Configurer()

        Me.Text = g_Local.GetText("_#0414", "Recherche d'un Utilisateur")

        pan_Recherche.Visible = False
        ts_Outils.Visible = False

        'Chargement de la liste des utilisateurs si elle n'existe pas
        If ds_ListeUser Is Nothing Then
            ' Loaded on first configuration only, since ds_ListeUser cannot be supplied from
            ' outside.
            User_Charger_Liste()
        End If

        'Préparation de la grille
        User_InitGrille()

        'Filtrage de la liste
        User_FiltrerListe()

    End Sub

    Sub User_InitGrille()

        Dim rstGrilleStyleListe As New System.Windows.Forms.DataGridTableStyle
        Dim clnToggle(1) As VSDataGridTextBoxColumn

        'Preparation des colonnes SAUF colonne non permise
        For iLoop As Integer = 1 To 1
            clnToggle(iLoop) = New VSDataGridTextBoxColumn(iLoop)
            AddHandler clnToggle(iLoop).CellFormat, AddressOf User_FormatterCellules
        Next iLoop

        With gri_Liste
            .CaptionText = ""
            .TableStyles.Add(rstGrilleStyleListe)
        End With

        'Style de la grille
        With rstGrilleStyleListe
            ' A single column, so Add is used instead of AddRange.
            .GridColumnStyles.Add(clnToggle(1))
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmp_user"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Nom utilisateur
        With clnToggle(1)
            .HeaderText = g_Local.GetText("_#0415", "Utilisateur")
            .MappingName = "nom_prenom_user"
            .ReadOnly = True
            .Width = 290
            .Autosize = True
        End With

        'Calcul de l'autosize
        gri_Liste.CalcAutosize()

        'Relier Grille et DataSource
        dv_Liste = New DataView
        dv_Liste.Table = ds_ListeUser.crmp_user
        gri_Liste.DataSource = dv_Liste
        gri_Liste.DataMember = ""


    End Sub

    Private Sub User_Charger_Liste()

        _App_User = New claAppUser(_oBag)
        ds_ListeUser = New dsUser1

        _App_User.Fill_Liste_User(ds_ListeUser)

    End Sub

    Private Sub User_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_Liste.SetRowBrushes(e)

    End Sub

    Private Sub User_FiltrerListe()

        ' Shows only active users of the current session's environment; with ID_Env 3 the filter
        ' reads " id_env = 3 AND actif = 1".
        dv_Liste.RowFilter = " id_env = " & g_WinUser.ID_Env & " AND actif = 1"
        dv_Liste.Sort = "nom_prenom_user"

        If dv_Liste.Count > 0 Then
            gri_Liste.Select(0)
        End If

        'Positionnement sur bouton sélectionner
        btn_OK.Select()

    End Sub

    Private Sub User_Select()

        Dim rowSelect As dsUser1.crmp_userRow

        'Si grille vide, alors rien
        If gri_Liste.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        'Détermination de l'utilisateur sélectionné
        rowSelect = CType(dv_Liste.Item(gri_Liste.CurrentRowIndex).Row, dsUser1.crmp_userRow)

        'Récupération de l'id
        _Id_Choisi = rowSelect.id_user
        _Lib_Choisi = rowSelect.nom_prenom_user

    End Sub

#End Region

#Region "Gestion Projets"

    ''' <summary>
    ''' Unlike the other kinds, projects always reload and the grid is styled before loading,
    ''' because Projet_Charger_Liste binds the grid itself.
    ''' </summary>
    Private Sub Projet_Configurer()

        Me.Text = g_Local.GetText("_#1377", "Recherche d'un projet")

        pan_Recherche.Visible = True
        ' The toolbar appears only when the caller asked for it through _BarreOutilsVisible.
        ts_Outils.Visible = _BarreOutilsVisible

        btn_ts_Outils_Nouveau.Text = g_Local.GetText("_#1097", "Nouveau")
        btn_ts_Outils_Modifier.Text = g_Local.GetText("_#0605", "Modifier")

        'Préparation de la grille
        Projet_InitGrille()

        'Chargement de la liste des projets
        'Réinitialiser systématiquement la DataSource pour la recharger intégralement
        Projet_Charger_Liste()

        'Filtrage de la liste
        Projet_FiltrerListe()

        'Positionnement sur l'élément sélectionné ou sur le premier élément de la liste
        Projet_Positionner(_Id_Choisi)

    End Sub

    ''' <summary>
    ''' Selects the row whose id_projet equals the given id, falling back to the first row. Example:
    ''' with a view sorted as ids 5, 2, 9, asking for 9 moves to position 2; asking for -1 finds
    ''' nothing and selects row 0.
    ''' </summary>
    Private Sub Projet_Positionner(ByVal p_Id_Projet As Integer)

        Dim iCurrentRow As Integer = 0
        Dim blnPositionne As Boolean = False

        'Si grille vide, alors rien
        If dv_Liste.Count = 0 Then
            ' Returning early avoids selecting row 0 in an empty grid.
            Exit Sub
        End If

        'Si idProjet renseigné.
        For iLoop As Integer = 0 To dv_Liste.Count - 1
            If dv_Liste(iLoop).Row.Item("id_projet") = p_Id_Projet Then
                ' The row is also made current, since Projet_Select reads CurrentRowIndex.
                gri_Liste.BindingContext(dv_Liste).Position = iLoop
                gri_Liste.Select(iLoop)
                blnPositionne = True
            End If
        Next

        'Si le projet choisi n'a pas été trouvé
        If blnPositionne = False Then
            gri_Liste.Select(0)
        End If

    End Sub

    Sub Projet_InitGrille()

        Dim rstGrilleStyleListe As New System.Windows.Forms.DataGridTableStyle
        ' One slot at index 0, so the whole array can be passed to AddRange.
        Dim clnToggle(0) As VSDataGridTextBoxColumn

        'Preparation des colonnes SAUF colonne non permise
        For iLoop As Integer = 0 To 0
            clnToggle(iLoop) = New VSDataGridTextBoxColumn(iLoop)
            AddHandler clnToggle(iLoop).CellFormat, AddressOf Projet_FormatterCellules
        Next iLoop

        With gri_Liste
            .CaptionText = ""
            .TableStyles.Add(rstGrilleStyleListe)
        End With

        'Style de la grille
        With rstGrilleStyleListe
            .GridColumnStyles.AddRange(clnToggle)
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_projet"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Nom projet
        With clnToggle(0)
            .HeaderText = g_Local.GetText("_#1366", "Nom du projet")
            .MappingName = "lib_projet"
            .ReadOnly = True
            .Width = 190
            .Autosize = True
        End With

        'Calcul de l'autosize
        gri_Liste.CalcAutosize()

    End Sub

    Private Sub Projet_Charger_Liste()

        'Détacher la grille de l'ancienne source de données
        gri_Liste.DataSource = Nothing
        'Création objet application projet
        _App_Projet = New claAppProjet(_oBag)
        ds_ListeProjet = New dsProjet1

        'Fill de la DataSet par l'application projet
        _App_Projet.Fill_Liste_Projets(ds_ListeProjet)
        ' FindByid_projet looks the row up by primary key; when no project has id 0 the label
        ' override is silently skipped.
        If _Item0Text.Length > 0 Then
            Dim rdrProjet0 As dsProjet1.crmd_projetRow = ds_ListeProjet.crmd_projet.FindByid_projet(0)

            If Not rdrProjet0 Is Nothing Then
                rdrProjet0.lib_projet = _Item0Text
            End If
        End If

        'Création d'un dataview sur la dataset.
        dv_Liste = New DataView
        dv_Liste.Table = ds_ListeProjet.crmd_projet
        gri_Liste.DataSource = dv_Liste
        gri_Liste.DataMember = ""
        ' The new view starts with no filter, so the filter and sort have to be applied again
        ' after each reload.
        Projet_FiltrerListe()

    End Sub

    Private Sub Projet_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_Liste.SetRowBrushes(e)

    End Sub

    Private Sub Projet_FiltrerListe()

        ' Resets to the base filter on every call, so the search text never stacks onto an earlier
        ' search.
        dv_Liste.RowFilter = "annule = 0"

        'Si renseignement zone de recherche
        If txt_Rechercher.BoxText.Length > 0 Then
            'Recherche classique (like)
            txt_Rechercher.ColumnName = "lib_projet"
            txt_Rechercher.ColumnType = eFilterTextBoxColumnType.strCustom
            txt_Rechercher.BuildFilter()
            addAnd(dv_Liste.RowFilter, txt_Rechercher.Filter)

        End If

        dv_Liste.Sort = "lib_projet"
        ' Unlike the other kinds, no row is selected here; Projet_Positionner does that after
        ' loading.
        btn_OK.Select()

    End Sub

    Private Sub Projet_Select()

        Dim rowSelect As dsProjet1.crmd_projetRow

        'Si grille vide, alors rien
        If gri_Liste.CurrentRowIndex = -1 Then
            ' Returning keeps _Id_Choisi at -1 when the filtered list is empty.
            Exit Sub
        End If

        'Détermination du projet sélectionné
        rowSelect = CType(dv_Liste.Item(gri_Liste.CurrentRowIndex).Row, dsProjet1.crmd_projetRow)

        'Récupération de l'id
        _Id_Choisi = rowSelect.id_projet
        _Lib_Choisi = rowSelect.lib_projet

    End Sub

    Private Sub Projet_Nouveau()

        ' The dialog is created per use and disposed explicitly, since a form shown with
        ' ShowDialog is not disposed when it closes.
        Dim frmDialogProjet As New frmDialogProjet

        'Préparer et afficher formulaire
        With frmDialogProjet
            ' Id 0 with Creation mode asks the dialog for a new project; afterwards the id left in
            ' ._Id_Projet is used to position the reloaded list.
            ._Id_Projet = 0
            .StartPosition = FormStartPosition.CenterParent
            ' AndAlso means the dialog is only shown when its configuration succeeds, and the list
            ' reloads only when it closes with OK.
            If .Formulaire_Configurer(_oBag, eModeSaisie.Creation) AndAlso .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Projet_Charger_Liste()
                Projet_Positionner(._Id_Projet)
            End If

            .Dispose()
        End With

    End Sub

    Private Sub Projet_Modifier()

        Dim frmDialogProjet As New frmDialogProjet
        Dim rowProjet As dsProjet1.crmd_projetRow
        Dim drv_Liste As DataRowView

        'Si grille vide, alors rien
        If gri_Liste.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        'Détermination du projet sélectionné à transmettre à la boite de diag
        'pour initialiser le contrôle d'accès user
        drv_Liste = dv_Liste.Item(gri_Liste.CurrentRowIndex)
        rowProjet = CType(drv_Liste.Row, dsProjet1.crmd_projetRow)

        'Préparer et afficher formulaire
        With frmDialogProjet
            ._Id_Projet = rowProjet.id_projet
            .StartPosition = FormStartPosition.CenterParent
            ' After a confirmed edit the whole list is reloaded and the edited project is selected
            ' again by id.
            If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) AndAlso .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Projet_Charger_Liste()
                Projet_Positionner(._Id_Projet)
            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Deletes the selected project after a Yes/No confirmation, then reloads the list or shows the
    ''' error text from the application layer.
    ''' </summary>
    Private Sub Projet_Supprimer()

        Dim iReponse As Integer
        Dim rowProjet As dsProjet1.crmd_projetRow
        Dim strMessage As String
        Dim strTitle As String
        Dim drv_Liste As DataRowView

        'Si grille vide, alors rien
        If gri_Liste.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        'Détermination du projet sélectionné à supprimer
        drv_Liste = dv_Liste.Item(gri_Liste.CurrentRowIndex)
        rowProjet = CType(drv_Liste.Row, dsProjet1.crmd_projetRow)

        'Confirmation
        strTitle = g_Local.GetText("_#1378", "Suppression d'un projet")
        ' The project name is passed with the message that contains %1, so the user sees which
        ' project will be removed.
        strMessage = g_Local.GetText("_#1379", "%1 va être supprimé de la liste des projets.", rowProjet.lib_projet) & vbCrLf & _
            g_Local.GetText("_#0044", "Confirmez-vous ?")

        iReponse = MsgBox(strMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, strTitle)

        ' Any answer other than No goes on to the deletion.
        If iReponse = vbNo Then
            Exit Sub
        End If

        'Supprimer projet
        If _App_Projet.Remove_Projet(rowProjet.id_projet) Then
            'Remonter la liste
            Projet_Charger_Liste()
            ' Positions on id 0, which selects that row when present and otherwise falls back to
            ' the first row.
            Projet_Positionner(0)

        Else
            'Erreur de suppression
            strMessage = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _
                         _App_Projet.ErrorMsg
            ' The failure message adds ErrorMsg from the application layer, and the list is left
            ' unchanged.
            MsgBox(strMessage, MsgBoxStyle.Critical, strTitle)

        End If

    End Sub

#End Region

End Class
