' Sets up and fills the ERP-measure and calculated-measure grids, opens the ERP or gateway
' database connection from registry settings, and routes toolbar buttons, grid double-clicks and
' filter checkboxes to the form's action methods. Data for the calculated grid flows from
' MesuCalc_Charger_Dataset into dt_MesuCalc, then MesuCalc_Charger_Grille wraps it in dv_MesuCalc,
' and MesuCalc_Filtrer_Liste narrows that view. Both InitGrille methods read column names from
' dt_MesuCalc (and dt_MesuAgre), so those tables must already be instantiated when the grids are
' initialised. Both connection functions store their result in the shared _App_ERPMaj field, and
' the checkbox handlers rely on _FormulaireCharge to avoid filtering before the views exist.
Option Strict Off
Option Explicit On

Partial Public Class frmCubeMajAvance
    Inherits System.Windows.Forms.Form

#Region "Variables_globales"

#End Region

#Region "Colonne Mesures_Acceuil"

    ''' <summary>
    ''' Builds three read-only text columns, adds the table style to the grid, then configures the
    ''' style and the columns. Column mapping names are read from the dt_MesuCalc instance, so that
    ''' field must not be Nothing when this runs, even though this grid is bound to a view over
    ''' dt_MesuERP.
    ''' </summary>
    Public Sub MesuERP_InitGrille()
        Dim t_Column(2) As CalreVo.Controls.VSDataGridTextBoxColumn
        Dim t_Style As New DataGridTableStyle
        For al_Index As Integer = 0 To 2
            t_Column(al_Index) = New CalreVo.Controls.VSDataGridTextBoxColumn(al_Index)
            ' Every cell-format event of these columns goes to MesuERP_FormatterCellules, which
            ' hands row colouring to the grid's SetRowBrushes.
            AddHandler t_Column(al_Index).CellFormat, AddressOf MesuERP_FormatterCellules
        Next
        With Me.gri_MesuERP
            .TableStyles.Add(t_Style)
        End With
        With t_Style
            .GridColumnStyles.AddRange(t_Column)
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            ' A DataGrid table style only applies when its MappingName matches the name of the
            ' bound list, so this must stay in step with the table behind dv_MesuERP; the
            ' calculated grid uses the same name.
            .MappingName = "dtMesure"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With
        With t_Column(0)
            .HeaderText = g_Local.GetText("_#0091", "Code")
            ' Only the column name string is used, so any table exposing a column with this name
            ' binds correctly.
            .MappingName = dt_MesuCalc.FieldNameColumn.ColumnName
            .Width = 200
            .ReadOnly = True
        End With
        With t_Column(1)
            .HeaderText = g_Local.GetText("_#0315", "Nom")
            .MappingName = dt_MesuCalc.LongNameColumn.ColumnName
            .Width = 50
            .ReadOnly = True
            ' Only the name column is flagged Autosize; the width of 50 is a starting value, and
            ' CalcAutosize is called only after all three columns are configured.
            .Autosize = True
        End With
        With t_Column(2)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            .MappingName = dt_MesuCalc.GroupNameColumn.ColumnName
            .Width = 50
            .ReadOnly = True
        End With
        gri_MesuERP.CalcAutosize()
    End Sub

    ''' <summary>
    ''' Detaches the grid from its current source first, then builds a new DataView on every call,
    ''' so any sort or filter set on the previous view is discarded. The DataView is itself the
    ''' list, hence the empty DataMember. Clearing the selection last keeps a row index from the old
    ''' binding from staying highlighted.
    ''' </summary>
    Private Sub MesuERP_Charger_Grille()
        Me.gri_MesuERP.DataSource = Nothing
        Me.gri_MesuERP.DataMember = Nothing
        dv_MesuERP = New DataView(dt_MesuERP)
        ' Example: with codes B, A and C in the table, the grid shows A, B, C, whatever order the
        ' rows were loaded in.
        dv_MesuERP.Sort() = dt_MesuERP.FieldNameColumn.ColumnName
        Me.gri_MesuERP.DataSource = dv_MesuERP
        Me.gri_MesuERP.DataMember() = ""
        Me.gri_MesuERP.UnSelectAllRows()
    End Sub
    Private Sub MesuERP_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' Row colouring is delegated entirely to the grid; sender is not read.
        Me.gri_MesuERP.SetRowBrushes(e)
    End Sub

#End Region

#Region "Colonne_Mesures_Calculees"

    ''' <summary>
    ''' Creates a fresh table on each call, so reloading replaces the previous contents instead of
    ''' appending to them. Rows come first from the schema, then from the generic registry root,
    ''' then from the typed root, each registry pass tagged with its own label.
    ''' </summary>
    Private Sub MesuCalc_Charger_Dataset()
        dt_MesuCalc = New StorageArea.dsMesureConfig.dtMesureDataTable
        _App_cube.Mesure_Config_Charger_Calculees_Depuis_Schema(dt_MesuCalc)
        _App_cube.Mesure_Config_Charger_Depuis_Registre(dt_MesuCalc, _RacineMesuCalc_Generique, "mesure_calc_gen")
        _App_cube.Mesure_Config_Charger_Depuis_Registre(dt_MesuCalc, _RacineMesuCalc_Typee, "mesure_calc_typ")
    End Sub

    ''' <summary>
    ''' Same layout pattern as MesuERP_InitGrille but with four columns. The group column takes its
    ''' name from dt_MesuAgre, so that table must be instantiated as well as dt_MesuCalc.
    ''' </summary>
    Public Sub MesuCalc_InitGrille()
        Dim t_Column(3) As CalreVo.Controls.VSDataGridTextBoxColumn
        Dim t_Style As New DataGridTableStyle
        For al_Index As Integer = 0 To 3
            t_Column(al_Index) = New CalreVo.Controls.VSDataGridTextBoxColumn(al_Index)
            AddHandler t_Column(al_Index).CellFormat, AddressOf MesuCalc_FormatterCellules
        Next
        With Me.gri_MesuCalc
            .TableStyles.Add(t_Style)
        End With
        With t_Style
            .GridColumnStyles.AddRange(t_Column)
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderBackColor = System.Drawing.Color.Gold
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "dtMesure"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With
        With t_Column(0)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            .MappingName = dt_MesuAgre.GroupPathColumn.ColumnName
            .ReadOnly = True
            ' This is the only Autosize column here; the others keep fixed widths of 200 and 60.
            .Autosize = True
        End With
        With t_Column(1)
            .HeaderText = g_Local.GetText("_#0315", "Nom")
            .MappingName = dt_MesuCalc.LongNameColumn.ColumnName
            .ReadOnly = True
            .Width = 200
        End With
        With t_Column(2)
            .HeaderText = g_Local.GetText("_#1256", "Standard")
            .MappingName = dt_MesuCalc.StandardColumn.ColumnName
            .Width = 60
            .ReadOnly = True
            ' Standard and Generic are displayed as boolean cells rather than raw text.
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Boolean
        End With
        With t_Column(3)
            .HeaderText = g_Local.GetText("_#1257", "Générique")
            .MappingName = dt_MesuCalc.GenericColumn.ColumnName
            .Width = 60
            .ReadOnly = True
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Boolean
        End With
        gri_MesuCalc.CalcAutosize()
    End Sub
    ''' <summary>
    ''' Same rebinding sequence as MesuERP_Charger_Grille, except it ends by applying the checkbox
    ''' filter instead of just clearing the selection; the filter step clears the selection itself.
    ''' </summary>
    Private Sub MesuCalc_Charger_Grille()
        Me.gri_MesuCalc.DataSource = Nothing
        Me.gri_MesuCalc.DataMember = Nothing
        dv_MesuCalc = New DataView(dt_MesuCalc)
        dv_MesuCalc.Sort() = dt_MesuCalc.FieldNameColumn.ColumnName
        Me.gri_MesuCalc.DataSource = dv_MesuCalc
        Me.gri_MesuCalc.DataMember() = ""
        MesuCalc_Filtrer_Liste()
    End Sub
    ''' <summary>
    ''' Translates the three calculated-measure checkboxes into a RowFilter expression on
    ''' dv_MesuCalc and reapplies the field-code sort, showing a wait cursor while it runs.
    ''' </summary>
    Private Sub MesuCalc_Filtrer_Liste()
        Dim t_StrCondition As String = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        gri_MesuCalc.UnSelectAllRows()
        ' Checkbox states are passed in a fixed order: generic-standard, generic-specific,
        ' type-specific.
        t_StrCondition = Formulaire_Construire_Filtre_Mesures(Me.chk_FiltreCalc_GeneriqueStandard.Checked, Me.chk_FiltreCalc_GeneriqueSpecif.Checked, Me.chk_FiltreCalc_TypeSpecifique.Checked)
        Try
            ' CaseSensitive is a table-wide setting, so string comparisons in this filter, and in
            ' any other view on dt_MesuCalc, ignore case.
            dv_MesuCalc.Table.CaseSensitive = False
            dv_MesuCalc.RowFilter = t_StrCondition
            ' Sort is set here to the same field-code sort used when the view was built, so
            ' after every filter pass the rows appear in field-code order.
            dv_MesuCalc.Sort = dt_MesuCalc.FieldNameColumn.ColumnName
        Catch
            ' If the expression is rejected, the filter is cleared so every row is shown, and the
            ' user sees only a generic message.
            dv_MesuCalc.RowFilter = ""
            MsgBox("Internal error !")
        End Try

        ' The cursor is restored after the Try block, so it comes back both when the filter
        ' succeeds and when the Catch path runs.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub MesuCalc_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        gri_MesuCalc.SetRowBrushes(e)
    End Sub

#End Region

#Region "Connexions_Bases"

    ''' <summary>
    ''' Reads connection settings from the registry, creates a new reader layer in _App_ERPMaj and
    ''' connects it in two steps: the database link, then the company code. Returns False after a
    ''' critical message if either step fails; the new _App_ERPMaj is left assigned in that case, so
    ''' callers must check the return value.
    ''' </summary>
    Private Function Connexion_Base_ERP() As Boolean
        Dim t_DataBaseInfo As New StorageArea.claDataBaseInfo
        Dim t_CodERP_mesures As String
        Dim t_Msg As String

        ' The company code is read separately, defaults to empty, and is handed to the reader
        ' constructor rather than to the connection info.
        t_CodERP_mesures = _App_cube.Registre_ReadKey("CodSocieteERP", "", False)

        ' Lecture des paramètres de la base ERP
        With t_DataBaseInfo
            ' Every missing key falls back to the second argument; for example, an absent
            ' DataBaseName yields "atlas". Password is the only key read with True as the third
            ' argument.
            .Type_Moteur = _App_cube.Registre_ReadKey("Moteur", "ifx", False)
            .DataSourceName = _App_cube.Registre_ReadKey("DataSourceName", "", False)
            .DataBaseName = _App_cube.Registre_ReadKey("DataBaseName", "atlas", False)
            .HostName = _App_cube.Registre_ReadKey("HostName", "", False)
            .ServerName = _App_cube.Registre_ReadKey("ServerName", "", False)
            .ClientLocale = _App_cube.Registre_ReadKey("ClientLocale", "fr_FR.1252", False)
            .DatabaseLocale = _App_cube.Registre_ReadKey("DataBaseLocale", "en_US.850", False)
            .Login = _App_cube.Registre_ReadKey("Login", "", False)
            .Password = _App_cube.Registre_ReadKey("Password", "", True)
        End With

        ' Instanciation de la couche de lecture
        _App_ERPMaj = New AppLayer.claAppERPMaj(g_WinUser.ID_Env, t_CodERP_mesures, _Nom_ERP)

        ' Connection à la base ERP
        If _App_ERPMaj.Initialize_Cube(t_DataBaseInfo) = False Then
            ' %1 in the message is replaced by _Nom_ERP, the name passed to the reader
            ' constructor.
            MsgBox(g_Local.GetText("_#0562", "La connection avec la base %1 n'a pas pu être réalisée.", _Nom_ERP), MsgBoxStyle.Critical, "Connection error")
            Return False
        End If
        ' Runs only after the database link succeeded; the message shows the company code as the
        ' reader reports it through Cod_ERP_Env.
        If _App_ERPMaj.Init_Societe_ERP = False Then
            t_Msg = g_Local.GetText("_#1075", "La lecture du code société '%1' a échoué.", _App_ERPMaj.Cod_ERP_Env) _
                  & vbCrLf & g_Local.GetText("_#1076", "Veuillez renseigner un code société valide.")
            MsgBox(t_Msg, MsgBoxStyle.Critical, "Connection error")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses the same registry keys and defaults as Connexion_Base_ERP. It differs only in passing
    ''' "passerelle" to the constructor and in its messages. Both functions assign the same
    ''' _App_ERPMaj field, so whichever runs last replaces the other's reader.
    ''' </summary>
    Private Function Connexion_Base_Passerelle() As Boolean
        Dim t_db_name As String = g_Local.GetText("_#1066", "Passerelle")
        Dim t_DataBaseInfo As New ReflexClient.StorageArea.claDataBaseInfo
        Dim t_CodERP_mesures As String
        Dim t_Msg As String

        ' Lecture des paramètres de la base
        t_CodERP_mesures = _App_cube.Registre_ReadKey("CodSocieteERP", "", False)
        With t_DataBaseInfo
            .Type_Moteur = _App_cube.Registre_ReadKey("Moteur", "ifx", False)
            .DataSourceName = _App_cube.Registre_ReadKey("DataSourceName", "", False)
            .DataBaseName = _App_cube.Registre_ReadKey("DataBaseName", "atlas", False)
            .HostName = _App_cube.Registre_ReadKey("HostName", "", False)
            .ServerName = _App_cube.Registre_ReadKey("ServerName", "", False)
            .ClientLocale = _App_cube.Registre_ReadKey("ClientLocale", "fr_FR.1252", False)
            .DatabaseLocale = _App_cube.Registre_ReadKey("DataBaseLocale", "en_US.850", False)
            .Login = _App_cube.Registre_ReadKey("Login", "", False)
            .Password = _App_cube.Registre_ReadKey("Password", "", True)
        End With

        ' Instanciation de la couche de lecture
        _App_ERPMaj = New AppLayer.claAppERPMaj(g_WinUser.ID_Env, t_CodERP_mesures, "passerelle")

        ' Connection à la base Passerelle
        If _App_ERPMaj.Initialize_Cube(t_DataBaseInfo) = False Then
            ' The database name in this message comes from a localised label rather than _Nom_ERP.
            MsgBox(g_Local.GetText("_#0562", "La connection avec la base %1 n'a pas pu être réalisée.", t_db_name), MsgBoxStyle.Critical, "Connection error")
            Return False
        End If
        If _App_ERPMaj.Init_Societe_ERP = False Then
            ' Unlike the ERP version, this default text has no %1 placeholder, so the company code
            ' does not appear in it.
            t_Msg = g_Local.GetText("_#1071", "La lecture du code société a échoué.", _App_ERPMaj.Cod_ERP_Env)
            MsgBox(t_Msg, MsgBoxStyle.Critical, "Connection error")
            Return False
        End If
        Return True
    End Function

    Private Sub Deconnexion_Base_PrileZa()
        ' Only drops the reference; no close or dispose call is made here.
        _App_ERPMaj = Nothing
    End Sub

#End Region

#Region "Controles"

    ''' <summary>
    ''' The axis and measure update buttons both trigger the same update routine.
    ''' </summary>
    Private Sub btn_MAJ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_MAJ_Axe.Click, btn_MAJ_Mesure.Click
        Mesure_Mettre_A_Jour_Base()
    End Sub
    Private Sub btn_Fermer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Fermer.Click
        ' The flag is set before Close, so it is already True while the form's closing events run.
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

#Region "Colonnes_Mesures_Agregees"

    Private Sub btn_ts_mesuAgre_Nouveau_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuAgre_Nouveau.Click
        MesuAgre_Action_Creer()
    End Sub
    Private Sub btn_ts_mesuAgre_Modifier_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuAgre_Modifier.Click
        MesuAgre_Action_Modifier()
    End Sub
    Private Sub btn_ts_mesuAgre_Dupliquer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuAgre_Dupliquer.Click
        MesuAgre_Action_Dupliquer()
    End Sub
    Private Sub btn_ts_mesuAgre_Supprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuAgre_Supprimer.Click
        MesuAgre_Action_Supprimer()
    End Sub

#End Region

#Region "Colonnes_Mesures_Calculees"

    Private Sub btn_ts_Mesucalc_Nouveau_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuCalc_Nouveau.Click
        MesuCalc_Action_Creer()
    End Sub
    Private Sub btn_ts_Mesucalc_Modifier_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuCalc_Modifier.Click
        MesuCalc_Action_Modifier()
    End Sub
    Private Sub btn_ts_Mesucalc_Dupliquer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuCalc_Dupliquer.Click
        MesuCalc_Action_Dupliquer()
    End Sub
    Private Sub btn_ts_mesucalc_Supprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuCalc_Supprimer.Click
        MesuCalc_Action_Supprimer()
    End Sub

#End Region

#Region "Colonnes_Mesures_Acceuil"

    Private Sub btn_ts_mesuerp_Nouveau_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuERP_Nouveau.Click
        MesuERP_Action_Creer()
    End Sub
    Private Sub btn_ts_mesuerp_Modifier_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuERP_Modifier.Click
        MesuERP_Action_Modifier()
    End Sub
    Private Sub btn_ts_mesuerp_Dupliquer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuERP_Dupliquer.Click
        MesuERP_Action_Dupliquer()
    End Sub
    Private Sub btn_ts_mesuerp_Supprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuERP_Supprimer.Click
        MesuERP_Action_Supprimer()
    End Sub
    Private Sub btn_ts_MesuERP_Auto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_ts_MesuERP_Auto.Click
        MesuERP_Action_MiseAJourAuto()
    End Sub
    Private Sub btn_AgencerGroupes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_AgencerGroupes.Click
        Formulaire_Ouvrir_Fenetre_Groupes()
    End Sub

#End Region

#Region "Colonnes_Filtres"

    Private Sub txt_Axe0_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Axe0.RightButtonClick
        ' Axis boxes 0 to 4 pass 1-based positions, e.g. txt_Axe0 gives 1 and txt_Axe4 gives 5,
        ' together with the "axe_conf" key and _LibAxe.
        Mesure_Ouvrir_Fenetre_Colonne("axe_conf", _LibAxe, 1)
    End Sub
    Private Sub txt_Axe1_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Axe1.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("axe_conf", _LibAxe, 2)
    End Sub
    Private Sub txt_Axe2_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Axe2.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("axe_conf", _LibAxe, 3)
    End Sub
    Private Sub txt_Axe3_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Axe3.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("axe_conf", _LibAxe, 4)
    End Sub
    Private Sub txt_Axe4_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Axe4.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("axe_conf", _LibAxe, 5)
    End Sub
    Private Sub txt_mesure0_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Mesure0.RightButtonClick
        ' Measure boxes follow the same 1-to-5 numbering as the axis boxes, using "mesure_conf"
        ' and _LibMesure.
        Mesure_Ouvrir_Fenetre_Colonne("mesure_conf", _LibMesure, 1)
    End Sub
    Private Sub txt_mesure1_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Mesure1.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("mesure_conf", _LibMesure, 2)
    End Sub
    Private Sub txt_mesure2_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Mesure2.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("mesure_conf", _LibMesure, 3)
    End Sub
    Private Sub txt_mesure3_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Mesure3.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("mesure_conf", _LibMesure, 4)
    End Sub
    Private Sub txt_mesure4_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Mesure4.RightButtonClick
        Mesure_Ouvrir_Fenetre_Colonne("mesure_conf", _LibMesure, 5)
    End Sub

#End Region

#End Region

#Region "Double_Clic_Dans_Les_Grilles"

    ''' <summary>
    ''' The clicked cell position in e is not read; the modify action works from the grid's own
    ''' state.
    ''' </summary>
    Private Sub gri_Mesuagre_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_MesuAgre.DoubleClick
        MesuAgre_Action_Modifier()
    End Sub
    Private Sub gri_Mesucalc_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_MesuCalc.DoubleClick
        MesuCalc_Action_Modifier()
    End Sub
    Private Sub gri_MesuErp_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_MesuERP.DoubleClick
        MesuERP_Action_Modifier()
    End Sub

#End Region

#Region "Changement_de_valeur_des_cases_à_cocher"

    ''' <summary>
    ''' _FormulaireCharge blocks filtering while the form is still being set up, when checkbox
    ''' values change before the views are built.
    ''' </summary>
    Private Sub chk_FiltreAgre_xxx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreAgre_GeneriqueStandard.CheckedChanged, chk_FiltreAgre_GeneriqueSpecif.CheckedChanged, chk_FiltreAgre_TypeSpecifique.CheckedChanged
        If _FormulaireCharge Then
            MesuAgre_Filtrer_Liste()
        End If
    End Sub
    ''' <summary>
    ''' Without this guard, a checkbox change before MesuCalc_Charger_Grille would reach
    ''' MesuCalc_Filtrer_Liste while dv_MesuCalc is still unset.
    ''' </summary>
    Private Sub chk_Filtrecalc_xxx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreCalc_GeneriqueStandard.CheckedChanged, chk_FiltreCalc_GeneriqueSpecif.CheckedChanged, chk_FiltreCalc_TypeSpecifique.CheckedChanged
        If _FormulaireCharge Then
            MesuCalc_Filtrer_Liste()
        End If
    End Sub

#End Region

End Class
