' Builds and fills two administration grids: the history of sessions on the server and the history
' of records changed by those sessions. The session grid has 13 columns mapped to crmx_session;
' loading fetches a fresh dataset through _App_Serveur, wraps its table in a DataView, then
' Session_Filtrer_Liste applies the checkbox filters and sorting. Double-click or the pop-up opens
' a dialog on a copy of the selected row, and zoom jumps to the history tab filtered on that
' session. The history grid shows parent and child levels through two table styles.
' Session_Init_Grille and ModifHisto_Init_Grille must run before the load methods, which use the
' styles and columns they create.
#Region " Options "
Option Strict On
Option Explicit On 
#End Region
#Region " Imports "
Imports System.Windows.Forms
Imports System.Drawing
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Controls
#End Region

Partial Public Class frmAdminServeur
    Inherits System.Windows.Forms.Form

#Region " Contrôles "

#End Region

#Region " Déclaration des variables "

    ' DataSets

    ' DataViews

    ' Flags
#End Region

#Region " Session - Initialisation grille "

    ''' <summary>
    ''' Builds one table style with 13 read-only columns and adds it to the grid before the columns
    ''' are configured. That order works because the style and the column array are the same objects
    ''' configured below. Every column routes its CellFormat event to Session_FormatterCellules,
    ''' which tests e.Column against 5 and 7, the positions of the message column and the
    ''' client-to-server count column in this array.
    ''' </summary>
    Private Sub Session_Init_Grille()
        Dim col_Style As DataGridTableStyle
        Dim lst_Colonnes(12) As VSDataGridTextBoxColumn

        ' Init
        col_Style = New DataGridTableStyle

        ' Création colonnes programmatiques

        ' Colonnes section cliente
        For i As Integer = 0 To 12
            lst_Colonnes(i) = New VSDataGridTextBoxColumn(i)
            AddHandler lst_Colonnes(i).CellFormat, AddressOf Me.Session_FormatterCellules
        Next 'i

        ' Propriétés grille
        With gri_ListeSession
            .CaptionText() = g_Local.GetText("_#0049", "Historique des sessions sur le serveur")
            .TableStyles.Add(col_Style)
        End With

        ' Propriétés de la table
        With col_Style
            .GridColumnStyles.AddRange(lst_Colonnes)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' This must equal the table name of ds_ListeSession.crmx_session, the table that
            ' Session_Charger_liste puts behind the DataView. If it does not match, the grid
            ' ignores this style and shows default columns.
            .MappingName = "crmx_session"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = Color.Cyan
        End With

        With lst_Colonnes(0)
            .HeaderText() = g_Local.GetText("_#0019", "Id Session")
            .MappingName = "id_Session"
            .Width = 45
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_Colonnes(1)
            .HeaderText() = g_Local.GetText("_#0041", "Id Base")
            .MappingName = "id_base"
            .Width = 45
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_Colonnes(2)
            .HeaderText() = g_Local.GetText("_#0042", "Machine")
            .MappingName = "nom_machine"
            .Width = 80
        End With

        With lst_Colonnes(3)
            .HeaderText() = g_Local.GetText("_#0043", "Nom Base")
            .MappingName = "nom_base"
            .Width = 80
        End With

        With lst_Colonnes(4)
            .HeaderText() = g_Local.GetText("_#0050", "Type session")
            .MappingName = "lib_type_session"
            .Width = 80
        End With

        With lst_Colonnes(5)
            .HeaderText() = g_Local.GetText("_#0051", "Message")
            .MappingName = "Message"
            .Width = 60
            ' Autosize marks the message column for width computation, which CalcAutosize carries
            ' out at the end of this method.
            .Autosize() = True
        End With

        With lst_Colonnes(6)
            .HeaderText() = g_Local.GetText("_#0052", "Terminée")
            .MappingName = "session_terminee"
            .Width = 50
            .ColumnType = eTextBoxColumnType.Boolean
        End With

        With lst_Colonnes(7)
            .HeaderText() = g_Local.GetText("_#0053", "Cli->Serv (Enreg Modifiés)")
            .MappingName = "nb_modifs_out"
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
            .Width = 60
        End With

        With lst_Colonnes(8)
            .HeaderText() = g_Local.GetText("_#0054", "Serv->Cli (Enreg Modifiés)")
            .MappingName = "nb_modifs_in"
            .Width = 60
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_Colonnes(9)
            .HeaderText() = g_Local.GetText("_#0055", "Début")
            .MappingName = "date_debut"
            .Width = 110
            .ColumnType = eTextBoxColumnType.DateTime
            .Format = "yyyy-MM-dd HH:mm:ss"
        End With

        With lst_Colonnes(10)
            .HeaderText() = g_Local.GetText("_#0056", "Fin")
            .MappingName = "date_fin"
            .Width = 50
            .ColumnType = eTextBoxColumnType.DateTime
            ' The end column shows only the time of day, so a row reads as a full start timestamp
            ' followed by something like 14:05:30.
            .Format = "HH:mm:ss"
        End With

        With lst_Colonnes(11)
            .HeaderText() = g_Local.GetText("_#0057", "Durée")
            .MappingName = "duree"
            .Width = 40
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
            ' A duration of 0 is still displayed as a value rather than left blank, and the "s"
            ' unit follows every number in this column.
            .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
            .RightUnit = "s"
        End With

        With lst_Colonnes(12)
            .HeaderText() = g_Local.GetText("_#0113", "Nb erreurs")
            .MappingName = "nb_erreurs"
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
            .Width = 60
        End With

        Me.gri_ListeSession.CalcAutosize()
    End Sub

    ''' <summary>
    ''' Applies the grid's usual row brushes first, then overrides them for two cases. The message
    ''' cell is light yellow if the text ends with " PROGRESS". It is yellow if it neither ends with
    ''' " OK" nor contains " OK ": "SYNC OK" and "SYNC OK 3" keep the row colours, while "SYNC FAIL"
    ''' or an empty message turn yellow. Column 7 turns light blue when Val of its value is above 0,
    ''' so 0 stays plain and 3 is highlighted.
    ''' </summary>
    Private Sub Session_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        Me.gri_ListeSession.SetRowBrushes(e)

        If e.Column = 5 Then
            ' Cellule message
            If Me.gri_ListeSession.Item(e.Row, e.Column).ToString.EndsWith(" PROGRESS") Then
                e.BackBrush = Brushes.LightYellow
                e.ForeBrush = Brushes.Black
            ElseIf Not (Me.gri_ListeSession.Item(e.Row, e.Column).ToString.EndsWith(" OK") OrElse _
            Me.gri_ListeSession.Item(e.Row, e.Column).ToString.Contains(" OK ")) Then
                ' Si on n'a pas fini ok, on affiche en jaune
                e.BackBrush = Brushes.Yellow
                e.ForeBrush = Brushes.Black
            End If
        ElseIf e.Column = 7 AndAlso Val(gri_ListeSession.Item(e.Row, e.Column)) > 0 Then
            ' Cellule Enreg modifiés cli->serv
            ' S'il y en a eu au moins un, mise en évidence
            e.BackBrush = Brushes.LightBlue
            e.ForeBrush = Brushes.Black
        End If
    End Sub

#End Region

#Region " Session - dbl click "

    ''' <summary>
    ''' The double-click only acts once _FormulaireCharge is set, so no dialog opens while that flag
    ''' is still false.
    ''' </summary>
    Private Sub gri_ListeSession_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) _
    Handles gri_ListeSession.DoubleClick
        If Me._FormulaireCharge Then
            Me.Session_Modifier()
        End If
    End Sub

#End Region

#Region " Session - charger la liste "

    ''' <summary>
    ''' Reloads the session list from the server. The start date comes straight from its picker,
    ''' while an empty end picker means today. Each call replaces both the dataset and the DataView,
    ''' so the previous list and its filter are discarded.
    ''' </summary>
    Private Sub Session_Charger_liste()
        Dim date_Debut As DateTime
        Dim date_Fin As DateTime

        ' Récupération ds
        date_Debut = Me.dat_FiltreSessionDebut.BoxDate
        If Me.dat_FiltreSessionFin.IsNullDate Then
            date_Fin = Today
        Else
            date_Fin = Me.dat_FiltreSessionFin.BoxDate
        End If

        Me.ds_ListeSession = New dsSession1
        ' The id filters go through Val and then CInt: "12" gives 12, "12abc" gives 12, and an
        ' empty box gives 0. The server call receives these as plain integers.
        Me._App_Serveur.Fill_Liste_Session(Me.ds_ListeSession, CInt(Val(Me.txt_FiltreSessionId.BoxText)), CInt(Val(Me.txt_FiltreSessionBase.BoxText)), date_Debut, date_Fin)

        ' Association dataview
        Me.dv_ListeSession = New DataView
        Me.dv_ListeSession.Table() = Me.ds_ListeSession.crmx_session

        ' Afin que le grid trie, par défaut descendant
        Me.gri_ListeSession.DataSource() = Me.dv_ListeSession
        ' DataMember is left empty because the DataSource is already the DataView itself, not a
        ' dataset holding several tables.
        Me.gri_ListeSession.DataMember() = ""

        ' Filtrage sur la liste
        Me.Session_Filtrer_Liste()
    End Sub

#End Region

#Region " Session - filtrer la liste "

    ''' <summary>
    ''' Builds a RowFilter expression from the two checkboxes with sqlTools.addAnd. The error-only
    ''' box keeps messages without "OK", and document sessions (type SDOC) stay hidden unless their
    ''' box is checked. Sorting, first-row selection and the status refresh follow, so this method
    ''' can be called on its own when a checkbox changes.
    ''' </summary>
    Private Sub Session_Filtrer_Liste()
        Dim str_Filtre As String = ""

        If Me.chk_FiltreSessionErreur.Checked Then
            sqlTools.addAnd(str_Filtre, "message not like '*OK*'")
        End If

        If Not Me.chk_FiltreSessionDoc.Checked Then
            sqlTools.addAnd(str_Filtre, "type_session <> 'SDOC'")
        End If

        Try
            ' The table is set case-insensitive before the filter is applied, so "*OK*" also
            ' matches a message containing "ok".
            Me.dv_ListeSession.Table().CaseSensitive = False
            Me.dv_ListeSession.RowFilter() = str_Filtre
        Catch
            ' If the expression is rejected, the filter is cleared and the user is warned. The
            ' grid then shows every loaded row rather than keeping a stale view.
            Me.dv_ListeSession.RowFilter() = ""
            MsgBox("Internal error !")
        End Try
        ' Newest sessions come first because the id is sorted descending. The sort is reset on
        ' every filter pass because the view is recreated on each load.
        Me.dv_ListeSession.Sort() = "id_Session desc"

        If Me.dv_ListeSession.Count > 0 Then
            ' Row 0 of the sorted view is the session with the highest id.
            Me.gri_ListeSession.Select(0)
        End If

        Me.Formulaire_afficher_statut()
    End Sub

#End Region

#Region " Session - modification "

    ''' <summary>
    ''' Reads the grid's current row index, where -1 means there is no row, and looks up the row in
    ''' dv_ListeSession. The index refers to the view's sorted and filtered order because the grid
    ''' is bound to that view.
    ''' </summary>
    Public Sub Session_Modifier()

        Dim row_Session As dsSession1.crmx_sessionRow
        Dim dv_Session As DataRowView
        Dim frm_Session As frmDialogSession

        With Me.gri_ListeSession
            If .CurrentRowIndex = -1 Then Exit Sub
            dv_Session = Me.dv_ListeSession.Item(.CurrentRowIndex)
            row_Session = CType(dv_Session.Row, ReflexClient.StorageArea.dsSession1.crmx_sessionRow)
        End With

        ' Configuration formulaire
        frm_Session = New frmDialogSession

        ' Positionnement données
        With frm_Session
            ' ImportRow copies the row into the dialog's own dataset, so the dialog never holds
            ' the grid's row object itself.
            .ds_DetailSession.crmx_session.ImportRow(row_Session)
        End With

        ' On paramètre le formulaire
        frm_Session.StartPosition = FormStartPosition.CenterParent
        ' Because of AndAlso, the dialog is shown only when Formulaire_Configurer returns True.
        If frm_Session.Formulaire_Configurer(eModeSaisie.Modification) AndAlso frm_Session.ShowDialog() = DialogResult.OK Then
        End If

        ' The dialog is disposed whichever way it closed, including when it was never shown.
        frm_Session.Dispose()
        frm_Session = Nothing

    End Sub

#End Region

#Region " Session - zoom "

    ''' <summary>
    ''' Takes the selected session's id, switches to the history tab, writes the id into the session
    ''' filter box and reloads that list. The other history filters keep whatever values they
    ''' already had.
    ''' </summary>
    Public Sub Session_Zoomer()
        Dim dv_Session As DataRowView
        Dim row_Session As dsSession1.crmx_sessionRow

        With Me.gri_ListeSession
            If .CurrentRowIndex = -1 Then Exit Sub
            dv_Session = Me.dv_ListeSession.Item(.CurrentRowIndex)
            row_Session = CType(dv_Session.Row, ReflexClient.StorageArea.dsSession1.crmx_sessionRow)
        End With

        Me.Ongr_AdminServeur.SelectedTab() = ong_Histo
        Me.txt_FiltreModifHistoSession.BoxText() = CStr(row_Session.id_session)
        Me.ModifHisto_Charger_liste()
    End Sub

#End Region

#Region " Session - Pop up "

    Private Sub pop_ts_modifierSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pop_ts_ModifierSession.Click
        Me.Session_Modifier()
    End Sub

    Private Sub pop_ts_ZoomSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pop_ts_ZoomSession.Click
        Me.Session_Zoomer()
    End Sub

#End Region

#Region " ModifHisto - init grille "

    ''' <summary>
    ''' Builds two table styles for a parent/child grid: five columns for changed records and six
    ''' for the changed fields of each record. Both route formatting to
    ''' ModifHisto_FormatterCellules.
    ''' </summary>
    Private Sub ModifHisto_Init_Grille()
        Dim col_Style As DataGridTableStyle
        Dim col_StyleEnfant As DataGridTableStyle
        Dim lst_ColEnreg(4) As VSDataGridTextBoxColumn
        Dim lst_ColChamp(5) As VSDataGridTextBoxColumn

        ' Init
        col_Style = New DataGridTableStyle
        col_StyleEnfant = New DataGridTableStyle

        ' Création colonnes programmatiques

        ' Colonnes section cliente
        For i As Integer = 0 To 4
            lst_ColEnreg(i) = New VSDataGridTextBoxColumn(0, i)
            AddHandler lst_ColEnreg(i).CellFormat, AddressOf Me.ModifHisto_FormatterCellules
        Next 'i
        For i As Integer = 0 To 5
            lst_ColChamp(i) = New VSDataGridTextBoxColumn(1, i)
            AddHandler lst_ColChamp(i).CellFormat, AddressOf Me.ModifHisto_FormatterCellules
        Next 'i

        ' Provisional names, distinct: Mono refuses two styles under the same name, even empty.
        col_Style.MappingName = "crmx_modif_histo_e"
        col_StyleEnfant.MappingName = "crmx_modif_histo_d"
        With Me.gri_ListeModifHisto
            ' The parent style is added first and the child style second. ModifHisto_Charger_liste
            ' and the Navigate handler rely on this order when they address TableStyles(0) and
            ' TableStyles(1).
            .TableStyles.Add(col_Style)
            .TableStyles.Add(col_StyleEnfant)
            .ParentRowsBackColor() = Color.LightBlue
            .ParentRowsForeColor() = Color.SteelBlue
            .RowSelectionEnabled() = True
        End With

        ' Propriétés de la table
        With col_Style
            ' ModifHisto_Charger_liste sets both final MappingNames after renaming the tables.
            .GridColumnStyles.AddRange(lst_ColEnreg)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .ReadOnly = True
            ' Row headers stay visible on the parent level, where the WinForms DataGrid draws the
            ' link used to open the child rows. The child style hides its row headers.
            .RowHeadersVisible = True
            .AllowSorting = True
            .AlternatingBackColor = Color.Cyan
        End With

        With lst_ColEnreg(0)
            .HeaderText() = g_Local.GetText("_#0019", "Id Session")
            .MappingName = "id_session"
            .Width = 60
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_ColEnreg(1)
            .HeaderText() = g_Local.GetText("_#0041", "Id Base")
            .MappingName = "id_base"
            .Width = 60
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_ColEnreg(2)
            .HeaderText() = g_Local.GetText("_#0007", "Table")
            .MappingName = "lib_table"
            .Width = 120
            .ColumnType = eTextBoxColumnType.Text
        End With

        With lst_ColEnreg(3)
            .HeaderText() = g_Local.GetText("_#0008", "Id Clé Table")
            .MappingName = "id_cle_table"
            .Width = 80
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_ColEnreg(4)
            .HeaderText() = g_Local.GetText("_#0009", "Nb de champs modifiés")
            .MappingName = "nb_champs"
            .Width = 80
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        ' Propriétés de la table enfant
        With col_StyleEnfant
            .GridColumnStyles.AddRange(lst_ColChamp)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = Color.DarkCyan
        End With

        With lst_ColChamp(0)
            .HeaderText() = g_Local.GetText("_#0110", "Id Modif Histo")
            .MappingName = "id_modif_histo"
            .Width = 60
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_ColChamp(1)
            .HeaderText() = g_Local.GetText("_#0060", "Numéro Modif")
            .MappingName = "num_modif_session"
            .Width = 60
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
        End With

        With lst_ColChamp(2)
            .HeaderText() = g_Local.GetText("_#0011", "Colonne")
            .MappingName = "lib_colonne"
            .Width = 120
            .ColumnType = eTextBoxColumnType.Text
        End With

        With lst_ColChamp(3)
            .HeaderText() = g_Local.GetText("_#0061", "Avant")
            .MappingName = "val_avant"
            .Width = 80
            .Autosize() = True
            .DBNullVisible() = True
        End With

        With lst_ColChamp(4)
            .HeaderText() = g_Local.GetText("_#0062", "Après")
            .MappingName = "val_apres"
            .Width = 80
            .Autosize() = True
            .DBNullVisible() = True
        End With

        With lst_ColChamp(5)
            .HeaderText() = g_Local.GetText("_#0013", "date modif")
            .MappingName = "date_modif"
            .Width = 120
            .ColumnType = eTextBoxColumnType.DateTime
            .Format() = "yyyy-MM-dd HH:mm"
        End With

        Me.gri_ListeModifHisto.CalcAutosize()
    End Sub

    ''' <summary>
    ''' History cells only get the grid's standard row brushes, with no per-column highlighting.
    ''' </summary>
    Private Sub ModifHisto_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        Me.gri_ListeModifHisto.SetRowBrushes(e)
    End Sub

#End Region

#Region " ModifHisto - navigation "

    ''' <summary>
    ''' Compares the name of the table currently shown with the parent style's mapping name to
    ''' choose the caption. That mapping name is the renamed table set by ModifHisto_Charger_liste,
    ''' so this comparison only holds after a load.
    ''' </summary>
    Private Sub gri_ListeModifHisto_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) _
    Handles gri_ListeModifHisto.Navigate
        If Me.gri_ListeModifHisto.GetCurrentTableName = Me.gri_ListeModifHisto.TableStyles(0).MappingName Then
            ' niveau parents
            Me.gri_ListeModifHisto.CaptionText() = g_Local.GetText("_#0063", "Historique des enregistrements modifiés sur le serveur")
        Else
            ' niveau enfants
            Me.gri_ListeModifHisto.CaptionText() = g_Local.GetText("_#0015", "Détail des champs modifiés sur un enregistrement")
        End If
    End Sub

#End Region

#Region " ModifHisto - charger la liste "

    ''' <summary>
    ''' Fetches the history through _App_Serveur using the text filters (converted with Val, so an
    ''' empty box gives 0) and the selected values of the table and column combos.
    ''' </summary>
    Private Sub ModifHisto_Charger_liste()
        ' Récupération ds

        Me.ds_ListeModifHisto = New dsModifHisto2
        Me._App_Serveur.Fill_Liste_Modif_Histo(Me.ds_ListeModifHisto, _
                            CInt(Val(Me.txt_FiltreModifHistoSession.BoxText)), CInt(Val(Me.txt_FiltreModifHistoBase.BoxText)), _
                            CInt(Me.cbo_FiltreModifHistoTable.SelectedValueMember), _
                            CInt(Me.cbo_FiltreModifHistoColonne.SelectedValueMember), _
                            CInt(Val(Me.txt_FiltreModifHistoCleTable.BoxText)))
        ' The parent table is given a translated display name followed by two spaces, and the
        ' relation gets a translated name. These new names are then used as the binding member and
        ' as the style mapping below.
        Me.ds_ListeModifHisto.crmx_modif_histo_e.TableName = g_Local.GetText("_#0016", "Enregistrement modifié") & "  "
        Me.ds_ListeModifHisto.Relations(0).RelationName() = g_Local.GetText("_#0017", "Détail des champs modifiés")

        ' Association dataview
        With Me.gri_ListeModifHisto
            .DataSource() = Me.ds_ListeModifHisto
            .DataMember() = Me.ds_ListeModifHisto.crmx_modif_histo_e.TableName
            ' The styles are remapped to the real table names after renaming. Otherwise the
            ' provisional names set at initialisation would not match and the column layout would
            ' not apply. The child table keeps its own name.
            .TableStyles(0).MappingName = Me.ds_ListeModifHisto.crmx_modif_histo_e.TableName
            .TableStyles(1).MappingName = Me.ds_ListeModifHisto.crmx_modif_histo_d.TableName
        End With

        ' The Navigate handler is called directly because binding to the parent level does not go
        ' through it. This sets the parent caption right after each load; the handler does not
        ' read its arguments.
        Me.gri_ListeModifHisto_Navigate(Me, New System.Windows.Forms.NavigateEventArgs(True))
        Me.Formulaire_afficher_statut()
    End Sub

#End Region

End Class
