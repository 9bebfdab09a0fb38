' Provides the administration window where the configurable fields of a chosen table are arranged
' in a left and a right screen column, each field with a line order and an active flag. Setup runs
' in a fixed order: the constructor builds the list of configurable tables, then
' Formulaire_Configurer must be called with the bag to take the administration lock through
' claAppSynchro, bind the table picker, style both grids and load the data. Both grids show
' filtered views over one table held by claAppMeta. Param_Charger_Dataset rebuilds that table
' after every create, edit, reorder or column move, and each of these actions also raises
' _Flag_Modif_Liste. Closing the window, when the lock was obtained, ends the administration and
' passes that flag to the synchronization, with a progress window fed by the synchro's refresh
' event.
Option Strict Off
Option Explicit On 

Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

''' <summary>
''' Permet de parametrer les champs predefinis dans les fenetres principales
''' (primary key)
''' </summary>
''' <remarks>
''' ATTENTION les tables que l'on peut parametrer ainsi doivent etre
''' ajoutees manuellement dans la liste Formulaire_Init_DataTables
''' </remarks>
Public Class frmAdminMeta

#Region "Declaration des variables internes"

    ' Variable appelante
    Public _Flag_Synchro_Necessaire As Boolean = False

    ' Variables internes 
    Private _oBag As claBag

    Private ds_Filtre As DataSet
    ''' <summary>
    ''' View over the shared meta-field table that keeps only the rows of screen column 1, sorted by
    ''' line; gri_Param1 is bound to it, so the grid's row index is an index into this view.
    ''' </summary>
    Private dv_ListeMetaChamp1 As DataView
    ''' <summary>
    ''' Same as the column 1 view but for screen column 2 and gri_Param2; both views point at the
    ''' same DataTable, so a row edited through either one changes the data the other sees.
    ''' </summary>
    Private dv_ListeMetaChamp2 As DataView
    ''' <summary>
    ''' List of tables whose fields can be configured, built once by Formulaire_Init_DataTables and
    ''' used as the data source of cbo_Filtre.
    ''' </summary>
    Private dt_Contexte As DataTable


    ' Global Application Layer
    Private _App_Cache As claAppCache
    ''' <summary>
    ''' Recreated on every Param_Charger_Dataset for the table selected in cbo_Filtre, so any
    ''' reference to its dataset taken before a reload points at the previous instance.
    ''' </summary>
    Private _App_Meta As claAppMeta
    ''' <summary>
    ''' Sends edited meta-field rows back through Update_Liste_Generique; created in
    ''' Formulaire_Configurer only after the lock succeeds, so reorder and column moves need a
    ''' successful configuration first.
    ''' </summary>
    Private _App_Generique As claAppGenerique

    ''' <summary>
    ''' Raised by every create, edit, reorder or column move and passed to
    ''' Termine_Administration_Parametres when the window closes.
    ''' </summary>
    Private _Flag_Modif_Liste As Boolean = False

    ' Gestion de l'initialisation
    Private _FormulaireCharge As Boolean = False

    ' Gestion du controle des libelles
    Private _ToolTip As New ToolTip()

    ' True : Le debut de l'administration a pu etre lance (Pas d'acces concurrent detecte)
    Private _Debute_Administration_Parametres_OK As Boolean

    ' Synchronisation with server
    Private WithEvents _AppSynchro As claAppSynchro
    ''' <summary>
    ''' Progress window created when the administration starts, shown again at its end, and closed
    ''' and disposed on either a failed start or the end.
    ''' </summary>
    Private _frmSynchro As frmSynchro

#End Region

#Region "Constructeurs"

    ''' <summary>
    ''' New only prepares the window; the caller must then call Formulaire_Configurer, which needs
    ''' the bag before the lock can be taken.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Windows Form Designer.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()
    End Sub

#End Region

#Region "Gestion des events sur le formulaire"

    ''' <summary>
    ''' Runs on every close path (the Terminer button, Escape, the window close box, and the failed
    ''' start in Formulaire_Configurer); the flag test keeps a window that never obtained the lock
    ''' from running the end-of-administration sync.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Fin de l'administration (sauvegardes + synchro)
        If _Debute_Administration_Parametres_OK Then
            Termine_Administration_Parametres()
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        ' Escape goes through Me.Close, so it ends the administration exactly like the Terminer
        ' button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

#End Region

#Region "Initialisation Et chargement du formulaire"

    ''' <summary>
    ''' Runs from the constructor, before any bag is known; it only builds the table list, so
    ''' cbo_Filtre can be bound later without a database call.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        ' dt_Contexte must exist before Param_Charger_cbo_Filtre uses it as the combo's data
        ' source.
        Formulaire_Init_DataTables()

        _App_Meta = Nothing
        _App_Cache = Nothing
        _App_Generique = Nothing

    End Sub

    ''' <summary>
    ''' Returns False and closes the window when the administration lock cannot be started;
    ''' otherwise it loads everything and returns True.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As claBag) As Boolean

        Dim _return As Boolean = True

        'Message et libelles
        _oBag = p_oBag

        ' Localization is done before the lock attempt, so the title is already translated if the
        ' progress window appears over this form.
        Formulaire_Localiser()

        ' Debut de l'administration (verrou en base de donnees)
        _Debute_Administration_Parametres_OK = True
        ' The OK flag is set before the attempt and cleared on failure, so the Me.Close below
        ' reaches OnClosing with False and does not try to end an administration that never
        ' started.
        If Not Debute_Administration_Parametres() Then
            ' L'administration ne peut pas demarrer
            _Debute_Administration_Parametres_OK = False
            Me.Close()
            Return False
        End If

        ' The application layers are only built once the lock is held; the user id comes from
        ' g_WinUser.
        _App_Generique = New claAppGenerique(0, g_WinUser.ID_User)
        _App_Cache = New claAppCache(0, g_WinUser.ID_User, True)

        'Chargement des combobox de la fenetre
        Param_Charger_cbo_Filtre()

        'Chargement des grilles
        Param_Charger_grille_1()
        ' Both grid styles are set up before Param_Charger_Dataset binds data, and the combo is
        ' loaded first because Param_Charger_Dataset reads its selected value.
        Param_Charger_grille_2()

        Param_Charger_Dataset()

        ' Set last, so the SelectedIndexChanged raised while the combo is being filled does not
        ' reload data before the grids are styled.
        _FormulaireCharge = True

        Return _return

    End Function

    Private Sub Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#0285", _
                      "Administration des champs paramétrables")
        btn_OK.Text = g_Local.GetText("_#0409", "Terminer")

    End Sub

    ''' <summary>
    ''' Initialise les DataTables de la zone DATA
    ''' </summary>
    ''' <remarks>
    ''' ATTENTION les tables que l'on peut parametrer ainsi doivent etre
    ''' ajoutees manuellement dans la liste Formulaire_Init_DataTables
    ''' </remarks>
    Private Sub Formulaire_Init_DataTables()

        ' The id column is Byte and takes eSchemaTable values that are later cast back to
        ' eSchemaTable, so a listed table's enum value must lie between 0 and 255.
        dt_Contexte = New DataTable
        dt_Contexte.Columns.Add("id", Type.GetType("System.Byte"))
        dt_Contexte.Columns.Add("libelle", Type.GetType("System.String"))

        Dim R As DataRow

        With dt_Contexte
            .Clear()

            ' LES TABLES PARAMETRABLES ICI

            R = .NewRow
            ' Each row pairs an eSchemaTable value, used as the combo's value, with its translated
            ' label; a table not added here cannot be chosen in this window.
            R("id") = eSchemaTable.crmd_societe
            R("libelle") = g_Local.GetText("_#0286", "Societé")
            .Rows.Add(R)
            R = .NewRow
            R("id") = eSchemaTable.crmd_contact
            R("libelle") = g_Local.GetText("_#0041", "Contact")
            .Rows.Add(R)

        End With
    End Sub

    Private Function Param_Charger_cbo_Filtre() As Boolean
        Dim _return As Boolean = True

        With cbo_Filtre
            .LabelText = g_Local.GetText("_#0287", _
                "Champs paramétrables de la fiche") & " :"

            .DataSource = dt_Contexte
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .Visible = True
            ' Selecting index 0 raises SelectedIndexChanged, which _FormulaireCharge ignores
            ' during configuration; the first listed table is therefore the one loaded first.
            .SelectedIndex = 0
        End With

        Return _return

    End Function

    ''' <summary>
    ''' Rebuilds claAppMeta for the selected table, rebinds both grids to fresh views and updates
    ''' the warning when a column has more than 15 active fields.
    ''' </summary>
    Private Sub Param_Charger_Dataset()
        Dim _Dataview As New DataView

        ' Any error jumps to the end of the method, which can leave the grids unbound because
        ' their data sources are cleared just below.
        On Error GoTo PB

        ' The grids are unbound before claAppMeta is replaced, so they never show views over the
        ' dataset being discarded.
        gri_Param1.DataSource = Nothing
        gri_Param2.DataSource = Nothing

        ' Remplissage du Global Application Layer
        _App_Meta = New claAppMeta(0, 0, CType(cbo_Filtre.SelectedValueMember, eSchemaTable))

        dv_ListeMetaChamp1 = New DataView
        dv_ListeMetaChamp1.Table = _App_Meta.ds_ListeMetaChamp.Tables(0)
        dv_ListeMetaChamp2 = New DataView
        dv_ListeMetaChamp2.Table = _App_Meta.ds_ListeMetaChamp.Tables(0)

        gri_Param1.DataSource = dv_ListeMetaChamp1
        gri_Param1.DataMember = ""
        gri_Param2.DataSource = dv_ListeMetaChamp2
        gri_Param2.DataMember = ""
        Param_Filtrer_Liste()

        ' Signale une erreur si je colonne de gauche 
        ' Signale une erreur si je colonne de droite
        lbl_Warning.ForeColor = Drawing.Color.Red
        ' A separate view is used for counting so that changing its RowFilter does not alter what
        ' the grids display.
        _Dataview.Table = _App_Meta.ds_ListeMetaChamp.Tables(0)
        ' Only active rows count toward the limit of 15; the left column is checked first, so when
        ' both columns exceed it only the left warning is shown, e.g. 16 active left and 20 active
        ' right shows only the left message.
        _Dataview.RowFilter = "ecran_num_colonne=1 AND actif=1"
        If _Dataview.Count > 15 Then
            lbl_Warning.Text = g_Local.GetText("_#0288", _
                "Attention, la colonne de gauche contient plus de %1 lignes !", _
                15)
        Else
            ' Reached only when the left column is within the limit; for example 12 active left
            ' and 17 active right shows the right-column warning.
            _Dataview.RowFilter = "ecran_num_colonne=2 AND actif=1"
            If _Dataview.Count > 15 Then
                lbl_Warning.Text = g_Local.GetText("_#0289", _
                    "Attention, la colonne de droite contient plus de %1 lignes !", _
                    15)
            Else
                lbl_Warning.Text = ""
            End If
        End If

PB:
    End Sub

    ''' <summary>
    ''' Each view keeps both active and inactive rows of its column, ordered by ecran_num_ligne; the
    ''' first row of column 1 is selected, or of column 2 when column 1 is empty.
    ''' </summary>
    Private Sub Param_Filtrer_Liste()
        dv_ListeMetaChamp1.RowFilter = "ecran_num_colonne=1"
        dv_ListeMetaChamp1.Sort = "ecran_num_ligne"
        dv_ListeMetaChamp2.RowFilter = "ecran_num_colonne=2"
        dv_ListeMetaChamp2.Sort = "ecran_num_ligne"
        If dv_ListeMetaChamp1.Count > 0 Then
            gri_Param1.Select(0)
        ElseIf dv_ListeMetaChamp2.Count > 0 Then
            gri_Param2.Select(0)
        End If
    End Sub

    ''' <summary>
    ''' The four column objects are created with their index and each raises CellFormat, which sends
    ''' every cell of this grid through gri_Param1_FormatterCellules.
    ''' </summary>
    Private Sub Param_Charger_grille_1()
        Dim _TableStyle As New DataGridTableStyle
        Dim _Colonne(3) As CalreVo.Controls.VSDataGridTextBoxColumn
        Dim _i As Integer


        For _i = 0 To 3
            _Colonne(_i) = New CalreVo.Controls.VSDataGridTextBoxColumn(_i)
            AddHandler _Colonne(_i).CellFormat, AddressOf Me.gri_Param1_FormatterCellules
        Next

        Me.lbl_ts_Param1_Titre.Text = g_Local.GetText("_#0290", "Colonne de gauche")

        gri_Param1.TableStyles.Add(_TableStyle)
        With _TableStyle
            ' Definition du tableau
            .GridColumnStyles.AddRange(_Colonne)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' The style only applies when this name matches the name of the bound table, so it
            ' must follow the meta-field table name.
            .MappingName = "crmp_meta_champ"
            ' The grid is read-only, so fields are changed only through the frmAdminMetaSaisie
            ' dialog and the move buttons.
            .ReadOnly = True
            .RowHeadersVisible = False
            ' Sorting is turned off so the displayed order stays the ecran_num_ligne order that
            ' the up and down moves rely on.
            .AllowSorting = False
        End With

        With _Colonne(0)
            ' Zero width hides the active flag, yet it stays at index 0, where the cell formatter
            ' reads it for each row.
            .Width = 0
            .MappingName = "actif"
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Boolean
        End With

        With _Colonne(1)
            .HeaderText = "Numéro"
            .MappingName = "num_champ"
            'Ceci est le numero du champ dans la table non l'odre dans lequel il sera affiche
            .Width = 45
        End With

        With _Colonne(2)
            .HeaderText = g_Local.GetText("_#0092", "Libellé")
            .MappingName = "lib_champ"
            .Width = 132
            .Autosize = True
        End With

        With _Colonne(3)
            .HeaderText = g_Local.GetText("_#0291", "Ligne")
            .MappingName = "ecran_num_ligne"
            .Width = 80

        End With

        gri_Param1.CalcAutosize()

    End Sub

    ''' <summary>
    ''' Same layout as Param_Charger_grille_1 for the right column; a change to one grid's columns
    ''' must be repeated here so both formatters still find the active flag at index 0.
    ''' </summary>
    Private Sub Param_Charger_grille_2()
        Dim _TableStyle As New DataGridTableStyle
        Dim _Colonne(3) As CalreVo.Controls.VSDataGridTextBoxColumn
        Dim _i As Integer


        For _i = 0 To 3
            _Colonne(_i) = New CalreVo.Controls.VSDataGridTextBoxColumn(_i)
            AddHandler _Colonne(_i).CellFormat, AddressOf Me.gri_Param2_FormatterCellules
        Next

        Me.lbl_ts_Param2_Titre.Text = g_Local.GetText("_#0292", "Colonne de droite")

        gri_Param2.TableStyles.Add(_TableStyle)
        With _TableStyle
            ' Definition du tableau
            .GridColumnStyles.AddRange(_Colonne)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmp_meta_champ"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = False
        End With

        With _Colonne(0)
            .Width = 0
            .MappingName = "actif"
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Boolean
        End With

        With _Colonne(1)
            .HeaderText = "Numéro"
            .MappingName = "num_champ"
            'Ceci est le numero du champ dans la table non l'odre dans lequel il sera affiche
            .Width = 45
        End With

        With _Colonne(2)
            .HeaderText = g_Local.GetText("_#0092", "Libellé")
            .MappingName = "lib_champ"
            .Width = 132
            .Autosize = True
        End With

        With _Colonne(3)
            .HeaderText = g_Local.GetText("_#0291", "Ligne")
            .MappingName = "ecran_num_ligne"
            .Width = 80

        End With

        gri_Param2.CalcAutosize()

    End Sub

#End Region


#Region "Evènements relatifs au DataGrids"

    ''' <summary>
    ''' Inactive rows are drawn grey, light grey when selected, and their label column (index 2) is
    ''' struck through.
    ''' </summary>
    Private Sub gri_Param1_FormatterCellules(ByVal sender As Object, _
            ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        gri_Param1.SetRowBrushes(e)

        ' Reads the hidden active flag at column 0; the Object-to-Boolean conversion here and the
        ' IIf result below depend on Option Strict Off.
        If Not gri_Param1.Item(e.Row, 0) Then
            e.ForeBrush = IIf(e.RowState = CalreVo.Controls.eDataGridRowState.Selected, Brushes.LightGray, Brushes.Gray)
            If e.Column = 2 Then
                e.TextFont = New Font(e.TextFont, FontStyle.Strikeout)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the left-grid formatter for gri_Param2.
    ''' </summary>
    Private Sub gri_Param2_FormatterCellules(ByVal sender As Object, _
            ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        gri_Param2.SetRowBrushes(e)

        If Not gri_Param2.Item(e.Row, 0) Then
            e.ForeBrush = IIf(e.RowState = CalreVo.Controls.eDataGridRowState.Selected, Brushes.LightGray, Brushes.Gray)
            If e.Column = 2 Then
                e.TextFont = New Font(e.TextFont, FontStyle.Strikeout)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the entry dialog in creation mode, with meta-field id 0, for the selected table and
    ''' the given screen column; data is reloaded only if the dialog returns OK.
    ''' </summary>
    Private Sub Param_Nouveau(ByVal p_num_Colonne As Integer)
        Dim m_frmSaisie As New frmAdminMetaSaisie
        Dim _return As DialogResult

        With m_frmSaisie
            .StartPosition = FormStartPosition.CenterParent

            'Chargement des donnees du formulaire de saisie
            ._Id_Meta_champ = 0
            ._Id_Table = CType(cbo_Filtre.SelectedValueMember, eSchemaTable)
            ._Lib_Table = cbo_Filtre.SelectedDisplayMember
            ._Ecran_num_colonne = p_num_Colonne

            'Affichage du formulaire de saisie
            If .Formulaire_Configurer(eModeSaisie.Creation) Then
                _return = .ShowDialog
                If _return = DialogResult.OK Then
                    _Flag_Modif_Liste = True
                    Param_Charger_Dataset()
                End If
            End If

            ' The dialog is disposed whether or not it was shown or confirmed.
            .Dispose()
        End With

        m_frmSaisie = Nothing

    End Sub

    ''' <summary>
    ''' Opens the entry dialog in modification mode for the current row of the given column; nothing
    ''' happens when the grid has no current row (index -1).
    ''' </summary>
    Private Sub Param_Modifier(ByVal p_num_Colonne As Integer)
        Dim m_frmSaisie As New frmAdminMetaSaisie, _return As DialogResult
        Dim _DataViewRow As DataRowView
        Dim _crmp_meta_champ As dsMetaChamp0.crmp_meta_champRow

        If p_num_Colonne = 1 Then
            If gri_Param1.CurrentRowIndex = -1 Then Exit Sub
            ' The grid's row index is used directly as an index into its view, which holds because
            ' the grid is bound to that view with sorting turned off.
            _DataViewRow = dv_ListeMetaChamp1(gri_Param1.CurrentRowIndex)
        Else
            If gri_Param2.CurrentRowIndex = -1 Then Exit Sub
            _DataViewRow = dv_ListeMetaChamp2(gri_Param2.CurrentRowIndex)
        End If
        _crmp_meta_champ = CType(_DataViewRow.Row, dsMetaChamp0.crmp_meta_champRow)

        With m_frmSaisie
            .StartPosition = FormStartPosition.CenterParent

            'Chargement des donnees du formulaire de saisie
            ._Id_Meta_champ = _crmp_meta_champ.id_meta_champ
            ._Id_Table = CType(_crmp_meta_champ.id_table, eSchemaTable)
            ._Lib_Table = cbo_Filtre.SelectedDisplayMember
            ._Ecran_num_colonne = _crmp_meta_champ.ecran_num_colonne

            'Affichage du formulaire de saisie
            If .Formulaire_Configurer(eModeSaisie.Modification) Then
                _return = .ShowDialog
                If _return = DialogResult.OK Then

                    ' Mise à de la table temporaire de traitements de la Synchronisation
                    ' pour Re-Synchro de la table, independememt des dates
                    ' Les objets ayant pour Id_Meta_champ d'ecriture  = _id_meta_champ
                    '   verront leur traitement remis à "RAZ_Meta"
                    If ._Flag_RAZ_Meta_Necessaire Then
                        ' Marks the field's table and field number for a sync reset and raises the
                        ' public _Flag_Synchro_Necessaire, which only a confirmed edit that asks
                        ' for the reset reaches.
                        Mise_a_jour_Traitement_RAZ_Meta(_crmp_meta_champ.id_table, _crmp_meta_champ.num_champ)
                        ' Will run Re-Synchro only if Meta Modification is OK
                        _Flag_Synchro_Necessaire = True
                    End If
                    _Flag_Modif_Liste = True
                    Param_Charger_Dataset()
                End If
            End If

            .Dispose()
        End With

        m_frmSaisie = Nothing
    End Sub

    ''' <summary>
    ''' Swaps the line numbers of the current row and its neighbour above (p_Descendre False) or
    ''' below (True), saves only the changed rows, reloads, and reselects the moved row.
    ''' </summary>
    Public Sub Param_Echanger_Ordre(ByVal p_num_Colonne As Integer, _
        ByVal p_Descendre As Boolean)

        Dim _DataViewOrigine As DataRowView
        Dim _DataViewDestination As DataRowView
        Dim _Origine As dsMetaChamp0.crmp_meta_champRow
        Dim _Destination As dsMetaChamp0.crmp_meta_champRow

        Dim _Nouveau_CurrentRowIndex As Integer

        Dim _OldOrdre As Integer

        If p_num_Colonne = 1 Then
            If gri_Param1.CurrentRowIndex = -1 Then Exit Sub
            ' Moving up from the first row or down from the last row does nothing, so the
            ' neighbour index always stays inside the view.
            If gri_Param1.CurrentRowIndex = 0 And Not p_Descendre Then Exit Sub
            If gri_Param1.CurrentRowIndex = dv_ListeMetaChamp1.Count - 1 And p_Descendre Then Exit Sub
            _DataViewOrigine = dv_ListeMetaChamp1(gri_Param1.CurrentRowIndex)
            _Nouveau_CurrentRowIndex = IIf(p_Descendre, gri_Param1.CurrentRowIndex + 1, gri_Param1.CurrentRowIndex - 1)
            _DataViewDestination = dv_ListeMetaChamp1(_Nouveau_CurrentRowIndex)
        Else
            If gri_Param2.CurrentRowIndex = -1 Then Exit Sub
            If gri_Param2.CurrentRowIndex = 0 And Not p_Descendre Then Exit Sub
            If gri_Param2.CurrentRowIndex = dv_ListeMetaChamp2.Count - 1 And p_Descendre Then Exit Sub
            _DataViewOrigine = dv_ListeMetaChamp2(gri_Param2.CurrentRowIndex)
            _Nouveau_CurrentRowIndex = IIf(p_Descendre, gri_Param2.CurrentRowIndex + 1, gri_Param2.CurrentRowIndex - 1)
            _DataViewDestination = dv_ListeMetaChamp2(_Nouveau_CurrentRowIndex)
        End If

        _Origine = CType(_DataViewOrigine.Row, dsMetaChamp0.crmp_meta_champRow)
        _Destination = CType(_DataViewDestination.Row, dsMetaChamp0.crmp_meta_champRow)

        _OldOrdre = _Origine.ecran_num_ligne
        _Origine.ecran_num_ligne = _Destination.ecran_num_ligne
        _Destination.ecran_num_ligne = _OldOrdre

        ' GetChanges sends only the two edited rows; this must run before the reload, because the
        ' reload replaces claAppMeta and drops those pending edits.
        _App_Generique.Update_Liste_Generique(_App_Meta.ds_ListeMetaChamp.GetChanges)
        _Flag_Modif_Liste = True
        Param_Charger_Dataset()
        ' Param_Charger_Dataset reselects the first row, so the moved row is selected again at its
        ' new index.
        If p_num_Colonne = 1 Then
            gri_Param1.Select(_Nouveau_CurrentRowIndex)
        Else
            gri_Param2.Select(_Nouveau_CurrentRowIndex)
        End If

    End Sub

    ''' <summary>
    ''' p_num_Colonne is the column the current row leaves; the row moves to the other column, then
    ''' the source column's lines are renumbered from 1 and the whole dataset is saved.
    ''' </summary>
    Private Sub Param_changer_colonne(ByVal p_num_Colonne As Integer)
        Dim m_frmSaisie As New frmAdminMetaSaisie
        Dim _DataViewRow As DataRowView
        Dim _crmp_meta_champ As dsMetaChamp0.crmp_meta_champRow
        Dim _DataView As DataView

        Dim _Ecran_num_Colonne As Integer
        Dim _Message As String

        Dim _i As Integer = 0

        If p_num_Colonne = 1 Then
            If gri_Param1.CurrentRowIndex = -1 Then Exit Sub
            _DataViewRow = dv_ListeMetaChamp1(gri_Param1.CurrentRowIndex)
            _Ecran_num_Colonne = 2
        Else
            If gri_Param2.CurrentRowIndex = -1 Then Exit Sub
            _DataViewRow = dv_ListeMetaChamp2(gri_Param2.CurrentRowIndex)
            _Ecran_num_Colonne = 1
        End If
        _crmp_meta_champ = CType(_DataViewRow.Row, dsMetaChamp0.crmp_meta_champRow)

        ' On failure the message from claAppMeta is shown and nothing is reloaded or renumbered.
        If Not _App_Meta.Update_Colonne_Meta_Champ(_crmp_meta_champ.id_meta_champ, _Ecran_num_Colonne) Then
            Dim _Titre As String
            _Titre = g_Local.GetText("_#0293", "Changement de colonne d'un champ")
            _Message = g_Local.GetText("_#0162", "Déplacement impossible") & " : " & _App_Meta.ErrorMsg
            MsgBox(_Message, MsgBoxStyle.Critical, _Titre)
            Exit Sub
        End If

        _Flag_Modif_Liste = True

        'Rechargement des grilles
        Param_Charger_Dataset()

        'Reclassement du num_ligne
        If p_num_Colonne = 1 Then
            _DataView = dv_ListeMetaChamp1
        Else
            _DataView = dv_ListeMetaChamp2
        End If

        For Each _DataViewRow In _DataView
            _crmp_meta_champ = CType(_DataViewRow.Row, dsMetaChamp0.crmp_meta_champRow)
            _i += 1
            _crmp_meta_champ.ecran_num_ligne = _i
        Next

        ' Unlike the reorder, the full dataset is passed here rather than GetChanges.
        _App_Generique.Update_Liste_Generique(_App_Meta.ds_ListeMetaChamp)

        'Rechargement des grilles
        Param_Charger_Dataset()

    End Sub

    Private Sub gri_Param1_DoubleClick( _
        ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Param1.DoubleClick

        Param_Modifier(1)

    End Sub

    Private Sub gri_Param2_DoubleClick( _
        ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Param2.DoubleClick

        Param_Modifier(2)

    End Sub

    Private Sub gri_Param1_BackgroundDoubleClick() Handles gri_Param1.BackgroundDoubleClick
        Param_Nouveau(1)
    End Sub

    Private Sub gri_Param2_BackgroundDoubleClick() Handles gri_Param2.BackgroundDoubleClick
        Param_Nouveau(2)
    End Sub

    ''' <summary>
    ''' Dropping a cell dragged from the right grid onto the left grid moves that grid's current row
    ''' to column 1; drops from the same grid or from outside a cell are ignored.
    ''' </summary>
    Private Sub gri_Param1_DragDrop( _
        ByVal Source As CalreVo.Controls.VSGridDragEventArgs, _
        ByVal Target As CalreVo.Controls.VSGridDragEventArgs) Handles gri_Param1.DragDrop

        If Source.Grid Is Nothing Then Exit Sub
        If Source.HitType = DataGrid.HitTestType.Cell AndAlso _
            Source.Grid Is gri_Param2 Then
            Param_changer_colonne(2)
            Source.Grid.UnSelectAllRows()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the left-grid drop: a cell dragged from the left grid moves its current row to
    ''' column 2.
    ''' </summary>
    Private Sub gri_Param2_DragDrop( _
        ByVal Source As CalreVo.Controls.VSGridDragEventArgs, _
        ByVal Target As CalreVo.Controls.VSGridDragEventArgs) Handles gri_Param2.DragDrop

        If Source.Grid Is Nothing Then Exit Sub
        If Source.HitType = DataGrid.HitTestType.Cell AndAlso _
            Source.Grid Is gri_Param1 Then
            Param_changer_colonne(1)
            Source.Grid.UnSelectAllRows()
        End If
    End Sub

    ''' <summary>
    ''' Ignored until Formulaire_Configurer has finished; afterwards each new table choice reloads
    ''' both grids.
    ''' </summary>
    Private Sub cbo_Filtre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Filtre.SelectedIndexChanged

        If _FormulaireCharge Then Param_Charger_Dataset()

    End Sub

#End Region

#Region "Evènements relatifs au menu"

    Private Sub btn_ts_Param1_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param1_Nouveau.Click
        Param_Nouveau(1)
    End Sub

    Private Sub btn_ts_Param1_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param1_Modifier.Click
        Param_Modifier(1)
    End Sub

    Private Sub btn_ts_Param1_droite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param1_Droite.Click
        Param_changer_colonne(1)
    End Sub

    Private Sub btn_ts_Param1_Monter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param1_Monter.Click
        ' Monter moves the row up (p_Descendre False) and Descendre moves it down.
        Param_Echanger_Ordre(1, False)
    End Sub

    Private Sub btn_ts_Param1_Descendre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param1_Descendre.Click
        Param_Echanger_Ordre(1, True)
    End Sub

    Private Sub btn_ts_Param2_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param2_Nouveau.Click
        Param_Nouveau(2)
    End Sub

    Private Sub btn_ts_Param2_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param2_Modifier.Click
        Param_Modifier(2)
    End Sub

    Private Sub btn_ts_Param2_gauche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param2_Gauche.Click
        Param_changer_colonne(2)
    End Sub

    Private Sub btn_ts_Param2_Monter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param2_Monter.Click
        Param_Echanger_Ordre(2, False)
    End Sub

    Private Sub btn_ts_Param2_Descendre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Param2_Descendre.Click
        Param_Echanger_Ordre(2, True)
    End Sub

    ''' <summary>
    ''' Closing runs OnClosing, which ends the administration and triggers the synchronization.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.Close()
    End Sub

#End Region

#Region "Interface single user et synchro"

    ' True : Le debut de l'administration a pu etre lance (Pas d'acces concurrent detecte)
    Private Function Debute_Administration_Parametres() As Boolean
        ' The progress window is shown before the call, so progress events raised while the
        ' administration starts have a window to update.
        Dim _Result As Boolean

        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression

        _frmSynchro = New frmSynchro
        With _frmSynchro
            .Text = g_Local.GetText("_#0418", "Progression de la synchronisation")
            .Formulaire_Configurer()
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With


        _Result = _AppSynchro.Debute_Administration_Parametres()

        ' On failure the progress window is closed and disposed here; on success it stays alive
        ' for Termine_Administration_Parametres.
        If _Result = False Then
            ' Destruction de la fenetre de progression
            With _frmSynchro
                .Close()
                .Dispose()
            End With
            Me.Refresh()
            Return False
        End If
        Me.Refresh()

        Return True
    End Function

    ''' <summary>
    ''' Forwards the table id and field number to claAppSynchro; the guard shows an error when the
    ''' synchro object does not exist.
    ''' </summary>
    Private Sub Mise_a_jour_Traitement_RAZ_Meta(ByVal p_id_table As Integer, ByVal p_num_champ As Integer)

        If _AppSynchro Is Nothing Then
            MsgBox("Internal error : _AppSynchro n'est pas initialisé.")
        Else
            _AppSynchro.Mise_a_jour_traitement_RAZ_Meta(p_id_table, p_num_champ)
        End If

    End Sub

    ''' <summary>
    ''' Runs from OnClosing; it shows progress again, runs the end of the administration with
    ''' _Flag_Modif_Liste, then disposes the window and clears _AppSynchro.
    ''' </summary>
    Private Sub Termine_Administration_Parametres()
        ' Affichage de la fenetre de progression

        If _AppSynchro Is Nothing Then
            MsgBox("Internal error : _AppSynchro n'est pas initialisé.")
        Else
            _frmSynchro.Show()
            ' Synchro Bidirectionelle
            _AppSynchro.Termine_Administration_Parametres(_Flag_Modif_Liste)

            ' Destruction de la fenetre de progression
            With _frmSynchro
                .Close()
                .Dispose()
            End With

            Me.Refresh()
            ' Once cleared, any late progress event exits early in
            ' f_Rafraichir_Fenetre_Progression, and a second end call shows the internal error
            ' instead of syncing again.
            _AppSynchro = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Handler for claAppSynchro's progress event: copies its title, percentage and state into the
    ''' progress window, then asks the window to redraw them.
    ''' </summary>
    Private Sub f_Rafraichir_Fenetre_Progression()
        If _AppSynchro Is Nothing Then Exit Sub

        With _frmSynchro
            .TitreProgression = _AppSynchro.BasesProgression
            .PourcentageProgression = _AppSynchro.PourcentageProgression
            .EtatProgression = _AppSynchro.EtatProgression

            .ModifieEtatProgression()

        End With
    End Sub

#End Region

End Class
