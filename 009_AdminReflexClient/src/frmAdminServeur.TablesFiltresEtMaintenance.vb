Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports CalreVo.Controls

''' <summary>
''' Tables, fichiers, traitements, filtres de l'historique, actions de maintenance et impression de
''' l'administration du serveur.
''' </summary>
Partial Public Class frmAdminServeur
    Inherits System.Windows.Forms.Form

#Region " Tables et fichiers "

    ''' <summary>
    ''' Builds the read-only style for the tables grid with six columns, indices 0 to 5, whose
    ''' headers and bound fields come from the two arrays below by the same index, so the arrays and
    ''' lst_Colonnes must keep the same length and order.
    ''' </summary>
    Private Sub Table_Init_Grille()
        Dim col_Style As New DataGridTableStyle
        Dim lst_Colonnes(5) As VSDataGridTextBoxColumn
        ' Entry i of tab_Libelles labels the field named by entry i of tab_Colonnes, e.g. i = 2
        ' pairs "Espace alloué (Ko)" with "reserved"; inserting a label without its field shifts
        ' every header after it.
        Dim tab_Libelles() As String = {g_Local.GetText("_#0027", "Nom table"), g_Local.GetText("_#0028", "Nombre enregistrements"), _
                                        g_Local.GetText("_#0029", "Espace alloué (Ko)"), g_Local.GetText("_#0030", "Taille données (Ko)"), _
                                        g_Local.GetText("_#0031", "Taille index (Ko)"), g_Local.GetText("_#0032", "Espace inutilisé (Ko)")}
        Dim tab_Colonnes() As String = {"name", "rows", "reserved", "size_data", "size_index", "unused"}

        For i As Integer = 0 To 5
            lst_Colonnes(i) = New VSDataGridTextBoxColumn(i)
            AddHandler lst_Colonnes(i).CellFormat, AddressOf Table_FormatterCellules
            With lst_Colonnes(i)
                .HeaderText = tab_Libelles(i)
                .MappingName = tab_Colonnes(i)
                ' 120 is the width for every numeric column; only column 0 overrides it below.
                .Width = 120
                ' Colonne 0 : nom de la table, les autres sont des tailles en Ko
                If i = 0 Then
                    .Width = 140
                    .Autosize = True
                Else
                    .ColumnType = eTextBoxColumnType.Numeric
                    .TextAlignment = StringAlignment.Far
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
                    ' Only column 1, the row count, is shown without thousands separators; columns
                    ' 2 to 5 are sizes in Ko and get them, e.g. i = 1 gives False and i = 4 gives
                    ' True.
                    .ThousandsVisible = (i > 1)
                End If
            End With
        Next i

        With gri_ListeTables
            .CaptionText = g_Local.GetText("_#0026", "Tables")
            .TableStyles.Add(col_Style)
        End With
        With col_Style
            .GridColumnStyles.AddRange(lst_Colonnes)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' Le résultat des statistiques de tables se nomme datainfo
            .MappingName = "datainfo"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = Color.Cyan
        End With
        gri_ListeTables.CalcAutosize()
    End Sub

    Private Sub Table_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeTables.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' Reloads the table statistics from the server into ds_ListeTable, which is reused rather than
    ''' created anew here, then wraps its first table in a new view and filters it.
    ''' </summary>
    Private Sub Table_Charger_liste()
        _App_Serveur.Fill_Liste_Table(ds_ListeTable)
        ' With no table returned, nothing below runs: the grid keeps its previous source and view,
        ' and the filter is not reapplied.
        If ds_ListeTable.Tables.Count = 0 Then Exit Sub

        ' The grid style is mapped to "datainfo", so this first table must carry that name for the
        ' column layout of Table_Init_Grille to apply.
        dv_ListeTable = New DataView(ds_ListeTable.Tables(0))
        gri_ListeTables.DataSource = dv_ListeTable
        gri_ListeTables.DataMember = ""

        ' A new view starts with no filter or sort, so both are applied again on every reload.
        Table_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' Mêmes familles de tables que l'administration du client : crmd données, crmp paramètres,
    ''' crmk cubes, crmc/crms/crmx techniques, le reste système.
    ''' </summary>
    Private Sub Table_Filtrer_Liste()
        Dim sFiltre As String = ""

        ' The checkbox handler can call this before any load has built a view, so an unset view
        ' means there is nothing to filter yet.
        If dv_ListeTable Is Nothing Then Exit Sub
        ' With all five families checked the filter stays empty and every row shows, including a
        ' name like "crma..." that fits no family; such a table disappears as soon as any box is
        ' cleared.
        If Not (chk_FiltreTableData.Checked And chk_FiltreTableParam.Checked And Chk_FiltreTableCube.Checked _
                And chk_FiltreTableTech.Checked And chk_FiltreTableSys.Checked) Then
            ' The first term keeps the filter non-empty, so with every box cleared the expression
            ' is only "name = 'x'" and the list shows just a table of that name instead of falling
            ' back to all rows; each checked family is then joined with OR by addOr.
            addOr(sFiltre, "name = 'x'")
            If chk_FiltreTableData.Checked Then addOr(sFiltre, "name like 'crmd*'")
            If chk_FiltreTableParam.Checked Then addOr(sFiltre, "name like 'crmp*'")
            If Chk_FiltreTableCube.Checked Then addOr(sFiltre, "name like 'crmk*'")
            ' The technical family covers three prefixes in one term; since every term is joined
            ' with OR, e.g. Data and Tech checked give rows starting with crmd, crmc, crms or
            ' crmx.
            If chk_FiltreTableTech.Checked Then addOr(sFiltre, "name like 'crmc*' OR name like 'crms*' OR name like 'crmx*'")
            ' The system family is the complement of every crm prefix, so it never overlaps the
            ' four families above.
            If chk_FiltreTableSys.Checked Then addOr(sFiltre, "name not like 'crm*'")
        End If

        Try
            ' With case sensitivity off on the table, "CRMD_X" matches 'crmd*' as well as
            ' "crmd_x".
            dv_ListeTable.Table.CaseSensitive = False
            dv_ListeTable.RowFilter = sFiltre
        Catch
            ' An expression the view rejects is dropped, so the list shows every row rather than
            ' keeping a stale or partial filter.
            dv_ListeTable.RowFilter = ""
            MsgBox("Internal error !")
        End Try
        ' Sort by name ascending is set after the filter, so it holds for every reload and every
        ' checkbox change.
        dv_ListeTable.Sort = "name"

        ' Selecting row 0 is skipped on an empty view, which has no row to select.
        If dv_ListeTable.Count > 0 Then
            gri_ListeTables.Select(0)
        End If

        ' The status display is refreshed after each filter, as the session list does.
        Formulaire_afficher_statut()
    End Sub

    ''' <summary>
    ''' Same layout scheme as the tables grid, with five columns: 0 the file name, 1 its type as
    ''' plain text, 2 to 4 sizes in Ko shown with thousands separators.
    ''' </summary>
    Private Sub Fichier_Init_Grille()
        Dim col_Style As New DataGridTableStyle
        Dim lst_Colonnes(4) As VSDataGridTextBoxColumn
        Dim tab_Libelles() As String = {g_Local.GetText("_#0021", "Nom Fichier"), g_Local.GetText("_#0022", "Type"), _
                                        g_Local.GetText("_#0023", "Taille fichier (Ko)"), g_Local.GetText("_#0024", "Taille maxi (Ko)"), _
                                        g_Local.GetText("_#0025", "Incrément (Ko)")}
        Dim tab_Colonnes() As String = {"name", "type", "size_base", "size_max", "increment"}

        For i As Integer = 0 To 4
            lst_Colonnes(i) = New VSDataGridTextBoxColumn(i)
            AddHandler lst_Colonnes(i).CellFormat, AddressOf Fichier_FormatterCellules
            With lst_Colonnes(i)
                .HeaderText = tab_Libelles(i)
                .MappingName = tab_Colonnes(i)
                .Width = 90
                If i = 0 Then
                    .Width = 150
                    .Autosize = True
                ElseIf i = 1 Then
                    .Width = 60
                Else
                    .ColumnType = eTextBoxColumnType.Numeric
                    .TextAlignment = StringAlignment.Far
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
                    .ThousandsVisible = True
                End If
            End With
        Next i

        With gri_ListeFichiers
            .CaptionText = g_Local.GetText("_#0020", "Fichiers physiques")
            .TableStyles.Add(col_Style)
        End With
        With col_Style
            .GridColumnStyles.AddRange(lst_Colonnes)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' The files grid uses the same "datainfo" mapping as the tables grid; each grid owns
            ' its own style, so the two do not clash.
            .MappingName = "datainfo"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = Color.Cyan
        End With
        gri_ListeFichiers.CalcAutosize()
    End Sub

    Private Sub Fichier_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeFichiers.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' Charge les fichiers physiques de la base serveur et cumule les tailles DATA et LOG (en Ko).
    ''' </summary>
    Private Sub Fichier_Charger_liste()
        ' Running totals in Ko, one for data files and one for log files, written to the two info
        ' boxes at the end.
        Dim l_FileDataSize As Integer = 0
        Dim l_FileLogSize As Integer = 0

        _App_Serveur.Fill_Liste_Fichier(ds_ListeFichier)
        ' As for tables, no result table leaves the grid and both info boxes with their previous
        ' values.
        If ds_ListeFichier.Tables.Count = 0 Then Exit Sub

        dv_ListeFichier = New DataView(ds_ListeFichier.Tables(0))
        ' The sort is set before binding and there is no filter step, so the grid shows every file
        ' by name.
        dv_ListeFichier.Sort = "name"
        gri_ListeFichiers.DataSource = dv_ListeFichier
        gri_ListeFichiers.DataMember = ""
        If dv_ListeFichier.Count > 0 Then
            gri_ListeFichiers.Select(0)
        End If

        ' Totals are read from the table rows, not the view, so sort has no effect; a row whose
        ' type starts with neither "data" nor "log" is in neither total, and StartsWith is
        ' case-sensitive, so "DATA" is not counted.
        For Each l_Row As DataRow In ds_ListeFichier.Tables(0).Rows
            If l_Row("type").ToString.StartsWith("data") Then
                ' Example: data files of 1024 and 512 Ko and one log file of 256 Ko give 1536 in
                ' the data box and 256 in the log box; a size Val cannot read adds 0.
                l_FileDataSize += Val(l_Row("size_base"))
            ElseIf l_Row("type").ToString.StartsWith("log") Then
                l_FileLogSize += Val(l_Row("size_base"))
            End If
        Next l_Row
        txt_InfoFileData.BoxText = l_FileDataSize
        txt_InfoFileLog.BoxText = l_FileLogSize
    End Sub

#End Region

#Region " Traitements "

    ''' <summary>
    ''' Three columns in display order: session id, processing code, then the SQL text, the only
    ''' autosized one.
    ''' </summary>
    Private Sub Traitement_Init_Grille()
        Dim col_Style As New DataGridTableStyle
        Dim lst_Colonnes(2) As VSDataGridTextBoxColumn

        For i As Integer = 0 To 2
            lst_Colonnes(i) = New VSDataGridTextBoxColumn(i)
            AddHandler lst_Colonnes(i).CellFormat, AddressOf Traitement_FormatterCellules
        Next i

        With gri_ListeTraitement
            .CaptionText = g_Local.GetText("_#0000", "Traitements du serveur")
            .TableStyles.Add(col_Style)
        End With
        With col_Style
            .GridColumnStyles.AddRange(lst_Colonnes)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmx_traitement"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = Color.Cyan
        End With
        With lst_Colonnes(0)
            .HeaderText = g_Local.GetText("_#0019", "Id Session")
            .MappingName = "id_session"
            .Width = 60
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With
        With lst_Colonnes(1)
            .HeaderText = g_Local.GetText("_#0000", "Code traitement")
            .MappingName = "code_traitement"
            .Width = 180
        End With
        With lst_Colonnes(2)
            .HeaderText = g_Local.GetText("_#0000", "Requête SQL")
            .MappingName = "requete_sql"
            .Width = 200
            .Autosize = True
        End With
        gri_ListeTraitement.CalcAutosize()
    End Sub

    Private Sub Traitement_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeTraitement.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' A new typed dataset is built on every load, so rows of an earlier load never remain; its
    ''' crmx_traitement table matches the style's MappingName.
    ''' </summary>
    Private Sub Traitement_Charger_liste()
        ds_ListeTraitement = New dsTraitement0
        _App_Serveur.Fill_Liste_Traitement(ds_ListeTraitement)

        dv_ListeTraitement = New DataView(ds_ListeTraitement.crmx_traitement)
        ' Example: rows (5, "A"), (7, "B") and (7, "C") show as (7, "C"), (7, "B"), (5, "A"):
        ' newest session first, then code descending inside a session.
        dv_ListeTraitement.Sort = "id_session DESC, code_traitement DESC"
        gri_ListeTraitement.DataSource = dv_ListeTraitement
        gri_ListeTraitement.DataMember = ""
        If dv_ListeTraitement.Count > 0 Then
            gri_ListeTraitement.Select(0)
        End If
    End Sub

#End Region

#Region " ModifHisto - filtres "

    ''' <summary>
    ''' La première ligne de la liste des tables signifie "toutes" : la clé ne se filtre qu'avec
    ''' une table choisie.
    ''' </summary>
    Private Sub Init_Combobox_FiltreModifHistoTable()
        ' Setting SelectedIndex raises SelectedIndexChanged; the table handler only acts while
        ' _FormulaireCharge is True, which btn_InitRechercherModifHisto_Click clears before
        ' calling this.
        dt_FiltreModifHistoTable = New DataTable
        _App_Modif.Fill_Liste_Tables_Modif(dt_FiltreModifHistoTable)
        With cbo_FiltreModifHistoTable
            .DataSource = dt_FiltreModifHistoTable
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
        ' Index 0 is the "all tables" entry, so the key box starts disabled and only the table
        ' handler enables it again.
        txt_FiltreModifHistoCleTable.Enabled = False
    End Sub

    ''' <summary>
    ''' Reads the table combo's current value, so it must run after that combo has its selection, as
    ''' both callers do.
    ''' </summary>
    Private Sub Init_Combobox_FiltreModifHistoColonne()
        dt_FiltreModifHistoColonne = New DataTable
        _App_Modif.Fill_Liste_Colonnes_Modif(dt_FiltreModifHistoColonne, CType(cbo_FiltreModifHistoTable.SelectedValueMember, eSchemaTable))
        With cbo_FiltreModifHistoColonne
            .DataSource = dt_FiltreModifHistoColonne
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Clearing the flag stops any handler that tests _FormulaireCharge, this one included, from
    ''' firing while the column list and key box are reset; the list is reloaded once, then the flag
    ''' is set back.
    ''' </summary>
    Private Sub cbo_FiltreModifHistoTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_FiltreModifHistoTable.SelectedIndexChanged
        If _FormulaireCharge Then
            ' Le rechargement de la liste des colonnes ne doit pas relancer la recherche
            _FormulaireCharge = False
            Init_Combobox_FiltreModifHistoColonne()
            ' "0" is read by Val as 0, the same value an empty box gives, so the reload runs with
            ' no key filter.
            txt_FiltreModifHistoCleTable.BoxText = "0"
            ' A key only means something for one chosen table, so the box is enabled for any index
            ' above 0.
            txt_FiltreModifHistoCleTable.Enabled = (cbo_FiltreModifHistoTable.SelectedIndex > 0)
            ModifHisto_Charger_liste()
            _FormulaireCharge = True
        End If
    End Sub

    ''' <summary>
    ''' Both search buttons run the same reload, which reads every history filter box at once.
    ''' </summary>
    Private Sub btn_RechercherModifHisto_x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherModifHisto.Click, btn_RechercherModifHistoCle.Click
        ModifHisto_Charger_liste()
    End Sub

    ''' <summary>
    ''' The flag is off while the boxes and combos are reset, so the combo events raised by the two
    ''' Init calls cause no reload; the list is loaded once at the end with every filter back at 0
    ''' or its first entry.
    ''' </summary>
    Private Sub btn_InitRechercherModifHisto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherModifHisto.Click
        _FormulaireCharge = False
        txt_FiltreModifHistoBase.BoxText = ""
        txt_FiltreModifHistoSession.BoxText = ""
        txt_FiltreModifHistoCleTable.BoxText = ""
        Init_Combobox_FiltreModifHistoTable()
        Init_Combobox_FiltreModifHistoColonne()
        _FormulaireCharge = True
        ModifHisto_Charger_liste()
    End Sub

    ''' <summary>
    ''' Only the key filter is cleared; session, base, table and column filters keep their values.
    ''' </summary>
    Private Sub btn_InitRechercherModifHistoCle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherModifHistoCle.Click
        txt_FiltreModifHistoCleTable.BoxText = ""
        ModifHisto_Charger_liste()
    End Sub

    ''' <summary>
    ''' Chr(Keys.Enter) is carriage return, character 13, so pressing Enter in any of the three
    ''' boxes reloads the list without the search button.
    ''' </summary>
    Private Sub txt_FiltreModifHisto_x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_FiltreModifHistoBase.KeyPress, txt_FiltreModifHistoCleTable.KeyPress, txt_FiltreModifHistoSession.KeyPress
        If e.KeyChar.Equals(Chr(Keys.Enter)) Then
            ModifHisto_Charger_liste()
        End If
    End Sub

#End Region

#Region " Filtres des bases et des sessions "

    Private Sub btn_RechercherMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherMachine.Click
        Base_Filtrer_Liste()
    End Sub

    Private Sub btn_InitRechercherMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherMachine.Click
        txt_FiltreBaseMachine.BoxText = ""
        Base_Filtrer_Liste()
    End Sub

    Private Sub txt_FiltreBaseMachine_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_FiltreBaseMachine.KeyPress
        If e.KeyChar.Equals(Chr(Keys.Enter)) Then
            Base_Filtrer_Liste()
        End If
    End Sub

    ''' <summary>
    ''' The guard stops the check state set during form loading from filtering the base list early.
    ''' </summary>
    Private Sub chk_FiltreBaseInactive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreBaseInactive.CheckedChanged
        If _FormulaireCharge Then
            Base_Filtrer_Liste()
        End If
    End Sub

    ''' <summary>
    ''' A search reloads from the server, since id, base and dates are parameters of the session
    ''' fill; the checkbox filters only act on the loaded view.
    ''' </summary>
    Private Sub btn_RechercherSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherSession.Click
        Session_Charger_liste()
    End Sub

    ''' <summary>
    ''' The flag is off while the boxes are reset, so the date Validated and checkbox handlers do
    ''' not reload; after the reset the list is loaded once, with document sessions shown and the
    ''' error filter off.
    ''' </summary>
    Private Sub btn_InitRechercherSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherSession.Click
        _FormulaireCharge = False
        txt_FiltreSessionId.BoxText = ""
        txt_FiltreSessionBase.BoxText = ""
        dat_FiltreSessionDebut.SetNullDate()
        dat_FiltreSessionFin.SetNullDate()
        chk_FiltreSessionErreur.Checked = False
        chk_FiltreSessionDoc.Checked = True
        _FormulaireCharge = True
        Session_Charger_liste()
    End Sub

    Private Sub txt_FiltreSessionId_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_FiltreSessionId.KeyPress
        If e.KeyChar.Equals(Chr(Keys.Enter)) Then
            Session_Charger_liste()
        End If
    End Sub

    ''' <summary>
    ''' Leaving either date box reloads the list, because dates are server-side filters and not view
    ''' filters.
    ''' </summary>
    Private Sub dat_FiltreSession_x_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dat_FiltreSessionDebut.Validated, dat_FiltreSessionFin.Validated
        If _FormulaireCharge Then
            Session_Charger_liste()
        End If
    End Sub

    ''' <summary>
    ''' Les sessions ne sont chargées qu'à la première visite de leur onglet : rien à filtrer avant.
    ''' </summary>
    Private Sub chk_FiltreSession_x_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreSessionErreur.CheckedChanged, chk_FiltreSessionDoc.CheckedChanged
        ' Before the session tab is first visited dv_ListeSession is unset, and filtering it would
        ' fail.
        If _FormulaireCharge AndAlso dv_ListeSession IsNot Nothing Then
            Session_Filtrer_Liste()
        End If
    End Sub

    ''' <summary>
    ''' All five family boxes share one handler, and the filter is rebuilt from all five states each
    ''' time.
    ''' </summary>
    Private Sub chk_FiltreTable_x_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreTableData.CheckedChanged, chk_FiltreTableParam.CheckedChanged, chk_FiltreTableTech.CheckedChanged, chk_FiltreTableSys.CheckedChanged, Chk_FiltreTableCube.CheckedChanged
        If _FormulaireCharge Then
            Table_Filtrer_Liste()
        End If
    End Sub

    Private Sub bar_bases_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles bar_bases.ButtonClick
        ' The button is identified by reference; a toolbar button not tested here does nothing.
        If e.Button Is btn_bar_Base_Ajouter Then
            Base_Nouveau()
        ElseIf e.Button Is btn_bar_Base_Modifier Then
            Base_Modifier()
        ElseIf e.Button Is btn_bar_Base_Zoomer Then
            Base_Zoomer()
        End If
    End Sub

    Private Sub bar_Session_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles bar_Session.ButtonClick
        If e.Button Is btn_bar_Session_Modifier Then
            Session_Modifier()
        ElseIf e.Button Is btn_bar_Session_zoomer Then
            Session_Zoomer()
        End If
    End Sub

    Private Sub btn_Administrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Administrer.Click
        Base_Administrer()
    End Sub

#End Region

#Region " Caractéristiques, options et préférences "

    ''' <summary>
    ''' The success message is shown once the save call returns; no result is checked here.
    ''' </summary>
    Private Sub btn_ModifierSrvBaseDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ModifierSrvBaseDescription.Click
        _App_Serveur.Enregistrer_BaseDescription(txt_SrvBaseDescription.BoxText)
        MsgBox(g_Local.GetText("_#0100", "La mise à jour de la base a été réalisée avec succès."), MsgBoxStyle.Information, "ReflexClient")
    End Sub

    Private Sub btn_ModifierSrvOrganisation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ModifierSrvOrganisation.Click
        _App_Serveur.Enregistrer_Organisation(txt_SrvOrganisation.BoxText)
        MsgBox(g_Local.GetText("_#0100", "La mise à jour de la base a été réalisée avec succès."), MsgBoxStyle.Information, "ReflexClient")
    End Sub

    ''' <summary>
    ''' Only the cube options checklist is saved by this button.
    ''' </summary>
    Private Sub btn_ModifierOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ModifierOptions.Click
        Cubes_Sauvegarder_Checklist_Serveur()
        MsgBox(g_Local.GetText("_#0100", "La mise à jour de la base a été réalisée avec succès."), MsgBoxStyle.Information, "ReflexClient")
    End Sub

    ''' <summary>
    ''' Enregistre les préférences sous les clés que Serveur_Saisie_Charger lit et que la
    ''' synchronisation recopie sur les postes clients.
    ''' </summary>
    Private Sub btn_Sauvegarder_Preferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sauvegarder_Preferences.Click
        With _App_Serveur
            ' Each key is written with the box text as entered; no range or format check is made
            ' here.
            .Enregistrer_Registre("autosync_pref_nb_jours_warning_synchro", txt_NbJours_Alerte.BoxText)
            .Enregistrer_Registre("autosync_pref_symb_devise", txt_Symb_Devise.BoxText)
            .Enregistrer_Registre("autosync_pref_nb_jours_warning_password", txt_NbJours_Password.BoxText)
            .Enregistrer_Registre("autosync_pref_opport_indic_lib", txt_pref_opport_indic_lib.BoxText)
            .Enregistrer_Registre("autosync_pref_opport_indic_unite", CStr(cbo_pref_opport_indic_unite.SelectedValue))
            .Enregistrer_Registre("autosync_pref_opport_indic_calcule_lib", txt_pref_opport_indic_calcule_lib.BoxText)
            .Enregistrer_Registre("autosync_pref_smtpserver", txt_SmtpServer.BoxText)
            .Enregistrer_Registre("autosync_pref_adminname", txt_AdminName.BoxText)
            .Enregistrer_Registre("autosync_pref_adminemail", txt_AdminEmail.BoxText)
        End With
        MsgBox(g_Local.GetText("_#0100", "La mise à jour de la base a été réalisée avec succès."), MsgBoxStyle.Information, "ReflexClient")
    End Sub

    ''' <summary>
    ''' Envoie un email de test à l'administrateur, par le serveur SMTP saisi dans les préférences.
    ''' </summary>
    Private Sub btn_Envoi_Mail_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Envoi_Mail_Test.Click
        ' Sends a test mail from the admin address to itself through the SMTP server typed in the
        ' box, so the preferences need not be saved first.
        Dim l_MailService As New claMailService

        With l_MailService
            .SmtpServer = txt_SmtpServer.BoxText
            .From = txt_AdminEmail.BoxText
            .To = txt_AdminEmail.BoxText
            .Subject = "Test " & NOM_PRODUIT_ETENDU & " [" & txt_SrvOrganisation.BoxText & "]"
            ' GetText fills %1, %2 and %3 with the admin name, the server database name and this
            ' machine's name.
            .Body = g_Local.GetText("_#0000", "Email de test envoyé à %1 depuis le serveur %2 de la machine [%3].", txt_AdminName.BoxText, _App_Serveur.Srv_DataBaseName, System.Environment.MachineName)
            Cursor.Current = Cursors.WaitCursor
            ' The wait cursor is reset in both branches before any message box, so it is not left
            ' on during the dialog.
            If .Send() Then
                Cursor.Current = Cursors.Default
                MsgBox(g_Local.GetText("_#0000", "Un email a été envoyé avec succès."), MsgBoxStyle.Information)
            Else
                Cursor.Current = Cursors.Default
                ' Only a transport failure is reported here; a failed Send without that flag set
                ' shows nothing from this method.
                If .Flag_erreur_transport Then
                    MsgBox(g_Local.GetText("_#0000", "La connexion avec le serveur de messagerie a échoué."), MsgBoxStyle.Critical)
                End If
            End If
        End With
    End Sub

#End Region

#Region " Maintenance "

    Private Sub btn_BasculerMaintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BasculerMaintenance.Click
        ' After the flag is toggled on the server, the maintenance and lock controls are laid out
        ' again to show the new state.
        _App_Serveur.Basculer_FlagBaseEnabled()
        Formulaire_Agencer_Maintenance_Lock()
    End Sub

    Private Sub chk_SupprLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SupprLock.CheckedChanged
        ' Each dangerous action has a checkbox that arms its button, so one click alone cannot
        ' start it.
        btn_SupprLock.Enabled = chk_SupprLock.Checked
    End Sub

    Private Sub btn_SupprLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SupprLock.Click
        ' Removing the lock changes what the maintenance controls should show, so they are laid
        ' out again.
        _App_Serveur.Remove_Lock()
        Formulaire_Agencer_Maintenance_Lock()
    End Sub

    Private Sub chk_PurgeHisto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PurgeHisto.CheckedChanged
        btn_PurgeHisto.Enabled = chk_PurgeHisto.Checked
    End Sub

    ''' <summary>
    ''' Purge l'historique des modifications antérieures à la date choisie dans frmDialogPurge.
    ''' </summary>
    Private Sub btn_PurgeHisto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PurgeHisto.Click
        ' Asks for a cutoff date, purges older history on the server, reports the count and drops
        ' the loaded history dataset.
        Dim l_frmPurge As New frmDialogPurge
        Dim l_Nb As Integer

        With l_frmPurge
            .Titre = lbl_PurgeHisto.Text
            .Text_Purge = g_Local.GetText("_#0000", "Purger l'historique des modifications antérieures au :")
            ' The proposed cutoff is six months before today; DateAdd clamps to month end, so a
            ' day 31 becomes the 30th in a 30-day month.
            .Date_Purge = DateAdd(DateInterval.Month, -6, Today)
            .StartPosition = FormStartPosition.CenterParent
            .Formulaire_Configurer()
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                ' Date_Purge is read after the dialog closes, so it holds the date the user
                ' confirmed, not the default.
                l_Nb = _App_Serveur.Purge_Modif_Histo(.Date_Purge)
                Cursor.Current = Cursors.Default
                MsgBox(g_Local.GetText("_#0000", "%1 modifications ont été purgées.", l_Nb), MsgBoxStyle.Information)
                ' L'historique sera relu à la prochaine visite de son onglet
                ds_ListeModifHisto = Nothing
            End If
            ' The dialog is disposed on both OK and cancel, since ShowDialog does not dispose it
            ' on close.
            .Dispose()
        End With
    End Sub

    Private Sub chk_InitBaseServeur_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_InitBaseServeur.CheckedChanged
        btn_InitBaseServeur.Enabled = chk_InitBaseServeur.Checked
    End Sub

    ''' <summary>
    ''' Reconstruit le serveur à partir du poste client. claAppSynchro pose ses questions, le verrou
    ''' et affiche son compte rendu ; la progression arrive par l'événement de _AppSynchro.
    ''' </summary>
    Private Sub btn_InitBaseServeur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitBaseServeur.Click
        ' A new synchro object is built for each rebuild, and the progress window is shown
        ' modeless before the blocking call so the progress event can update it.
        _AppSynchro = New claAppSynchro(_oBag, True)
        _frmSynchro = New frmSynchro
        _frmSynchro.StartPosition = FormStartPosition.CenterScreen
        _frmSynchro.Show()

        _AppSynchro.Reconstruction_Complete_du_Serveur()

        ' The synchro is unset before the window closes, so a progress event arriving after this
        ' point is dropped by the Nothing test in the handler rather than reaching a disposed
        ' window.
        _AppSynchro = Nothing
        _frmSynchro.Close()
        _frmSynchro.Dispose()
        ' Lets pending window messages, such as those from the closed progress window, run before
        ' reconnecting.
        Application.DoEvents()

        ' La synchronisation a ouvert puis fermé sa propre connexion au serveur, celle que les
        ' listes de la fenêtre lisent : la fenêtre se reconnecte avant de les relire
        If Not _App_Serveur.Initialize_Depuis_ClientDistant() Then Exit Sub
        ' Only after a successful reconnection are the server fields and lists read again; on
        ' failure the method stops here.
        Serveur_Saisie_Charger()
    End Sub

    Private Sub f_Rafraichir_Fenetre_Progression() Handles _AppSynchro.RafraichirFenetreProgression
        If _AppSynchro Is Nothing Then Exit Sub
        ' The percentage is narrowed to Int16 for the progress window.
        _frmSynchro.ModifieEtatProgression2(CType(_AppSynchro.PourcentageProgression, Int16), _AppSynchro.EtatProgression)
    End Sub

    Private Sub btn_CompacterBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CompacterBase.Click
        Me.Cursor = Cursors.WaitCursor
        ' Shrinking and index rebuilding change sizes, so the base information and the file list
        ' with its data and log totals are reloaded right after.
        _App_Serveur.ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(_App_Serveur.Srv_DataBaseName)
        Serveur_Charger_Infos_base()
        Fichier_Charger_liste()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub chk_DropBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DropBase.CheckedChanged
        btn_DropBase.Enabled = chk_DropBase.Checked
    End Sub

    Private Sub btn_DropBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DropBase.Click
        ' The checkbox above arms this button; the drop itself is done by Serveur_Drop_Base.
        Serveur_Drop_Base()
    End Sub

    Private Sub btn_Export_XML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Export_XML.Click
        Me.Cursor = Cursors.WaitCursor
        _App_Serveur.ExportXML()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click
        Me.Close()
    End Sub

#End Region

#Region " Impression "

    ''' <summary>
    ''' The three print buttons open the same preview; which content prints is chosen by the
    ''' selected tab in PrintPage.
    ''' </summary>
    Private Sub btn_xImprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BasesImprimer.Click, btn_StatsImprimer.Click, btn_TablesImprimer.Click
        _Win_Print.Ouvrir_Apercu()
    End Sub

    ''' <summary>
    ''' Les trois boutons d'impression partagent ce document : l'onglet affiché choisit ce qui est
    ''' imprimé.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim l_Point_controle As Point

        ' A new page is started on every PrintPage call, before anything is drawn.
        _Win_Print.NewPage()
        ' Paragraph 0 is the first page of a print (the preview, then the printer): the grids start again from their first row.
        If _Win_Print.Paragraph = 0 Then
            gri_ListeTables.InitPrint()
            gri_ListeBases.InitPrint()
            ' Moving past paragraph 0 keeps the grids from being reset on later pages of the same
            ' print.
            _Win_Print.NextParagraph()
        End If
        If Ongr_AdminServeur.SelectedTab Is ong_Stats Then
            _Win_Print.Imprimer_Titre(e, ong_Stats.Text)
            ' The X offset is the left margin minus txt_InfoSize.Left, e.g. margin 100 and Left 20
            ' give 80; the Y offset is the top margin minus txt_InfoSize_Data.Top, plus 50.
            l_Point_controle.X = e.MarginBounds.X - txt_InfoSize.Left
            l_Point_controle.Y = e.MarginBounds.Y - txt_InfoSize_Data.Top + 50
            _oVSCtlManager.Imprimer_Controles_DataBox(e, Panel1.Controls, l_Point_controle)
            ' The files grid is drawn at a fixed Y of 300 with the same X offset as the data
            ' boxes.
            gri_ListeFichiers.PrintFrame(e, New Point(l_Point_controle.X, 300), 20)
        ElseIf Ongr_AdminServeur.SelectedTab Is ong_Tables Then
            gri_ListeTables.PrintPage(e)
        ElseIf Ongr_AdminServeur.SelectedTab Is ong_Bases Then
            gri_ListeBases.PrintPage(e)
        End If
        ' The page footer is drawn on every page, whichever tab is printed.
        _Win_Print.Imprimer_bas_page(e)
    End Sub

#End Region

End Class
