' Drives the notes list screen of the main form. It fills the category, view and author combo
' boxes, lays out the notes grid, loads all notes into a dataset and narrows them with a DataView
' row filter built from the form's controls. ListeNotes_ChargerGrille loads the data and applies
' ListeNotes_Filtrer_Liste, which is also the step that re-filters without reloading.
' Double-clicking a row opens either the object the note belongs to or the note itself. The grid,
' dv_ListeNotes and ds_ListeNotes are form fields shared by every routine here, and the grid must
' be initialised before it is loaded.
Imports CalreVo.Kernel
Imports CalreVo.Kernel.SqlTools
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.cst
Imports ReflexClient.StorageArea.DataFilter
Imports ReflexClient.StorageArea.SessionTools
Imports ReflexClient.AppLayer
Imports ReflexClient.AppLayer.vue
Imports ReflexClient.Admin


Imports System.Security.Principal
Imports System.Reflection


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Module Liste Notes"



#Region "Chargement"

    Private Function ListeNotes_Charger_ComboBox() As Boolean

        ' A new claWinMemo is created on every call; it fills the category combo whose selected
        ' value later restricts id_categorie_memo in the filter.
        _Win_Memo_Notes = New claWinMemo(_oBag, StorageArea.eSchemaTable.crmd_memo)

        With _Win_Memo_Notes
            .Init_Combobox_Categorie(cbo_ListeNotes_Categorie)

            .ds_ListeContact = ds_ListeContact
        End With

        ' The view table is built only once, so calling this routine again does not add duplicate
        ' rows to cbo_VoirListeNotes.
        If _dt_VoirListeNotes Is Nothing Then
            Dim rw As DataRow

            _dt_VoirListeNotes = New DataTable

            ' The id column is typed Byte, so every eChercheNotes value stored in it must fit in 0
            ' to 255.
            _dt_VoirListeNotes.Columns.Add("id", System.Type.GetType("System.Byte"))

            _dt_VoirListeNotes.Columns.Add("libelle", System.Type.GetType("System.String"))

            ' The "all notes" row is offered only to profiles that may see every company. Its
            ' label then says whether opportunities and actions are also fully visible, or only
            ' the accessible ones.
            If _oBag.UserProfile.Privilege.VoirComboSocietesToutes Then
                rw = _dt_VoirListeNotes.NewRow
                rw.Item("id") = Globals.eChercheNotes.Toutes
                If _oBag.UserProfile.Privilege.VoirComboOpportunitesToutes AndAlso _oBag.UserProfile.Privilege.VoirComboActionsToutes Then
                    rw.Item("libelle") = g_Local.GetText("_#1155", "Toutes les notes")
                Else
                    rw.Item("libelle") = g_Local.GetText("_#1156", "Toutes les notes accessibles")
                End If
                _dt_VoirListeNotes.Rows.Add(rw)
            End If

            ' The team row appears only when the user has a managed sales team defined.
            If _oBag.UserProfile.EquipeComEncadreeDefinie Then
                rw = _dt_VoirListeNotes.NewRow
                rw.Item("id") = Globals.eChercheNotes.Equipe
                rw.Item("libelle") = g_Local.GetText("_#1157", "Les notes concernant mon équipe")
                _dt_VoirListeNotes.Rows.Add(rw)
            End If

            rw = _dt_VoirListeNotes.NewRow
            rw.Item("id") = Globals.eChercheNotes.Concerne
            rw.Item("libelle") = g_Local.GetText("_#1158", "Les notes me concernant")
            _dt_VoirListeNotes.Rows.Add(rw)

            ' The combo is bound to the table itself, so the "Mes notes" row added just below
            ' still appears in the list.
            cbo_VoirListeNotes.DataSource = _dt_VoirListeNotes

            rw = _dt_VoirListeNotes.NewRow
            rw.Item("id") = Globals.eChercheNotes.Mes
            rw.Item("libelle") = g_Local.GetText("_#1159", "Mes notes")
            _dt_VoirListeNotes.Rows.Add(rw)

            cbo_VoirListeNotes.DisplayMember = "libelle"
            cbo_VoirListeNotes.ValueMember = "id"

            ' Selecting "Mes" by default means a fresh screen first shows only the notes the user
            ' created or last modified.
            cbo_VoirListeNotes.SelectedValue = Globals.eChercheNotes.Mes

        End If


        ' The author combo lists every user. Its item 0 shows "<Tous>", and the filter treats a
        ' selected value of 0 as no author restriction.
        cbo_ListeNotes_CreerPar.DataSource = ds_ListeUser.crmp_user
        cbo_ListeNotes_CreerPar.DisplayMember = "nom_prenom_user"
        cbo_ListeNotes_CreerPar.ValueMember = "id_user"
        cbo_ListeNotes_CreerPar.Item0Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
    End Function

    ''' <summary>
    ''' Initialise le datagrid de la liste des notes
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function ListeNotes_InitGrille() As Boolean

        Dim ts_Style As New DataGridTableStyle
        ' Eleven columns, indexed 0 to 10, are addressed through eModLstNote, so the enum members
        ' used below must all lie in that range.
        Dim t_Cols(10) As VSDataGridTextBoxColumn

        For i As Int32 = 0 To 10
            Select Case i

                ' Join columns display a user or category name reached through the named relation
                ' from crmd_memo, instead of the raw id stored in the row.
                Case eModLstNote.id_user_creation ' Créé par
                    t_Cols(i) = New VSDataGridJoinTextBoxColumn(i, "crmp_user_crea_crmd_memo", ds_ListeNotes.crmp_user_crea.nom_prenom_userColumn)
                Case eModLstNote.id_user_modif ' Modifié par
                    t_Cols(i) = New VSDataGridJoinTextBoxColumn(i, "crmp_user_modif_crmd_memo", ds_ListeNotes.crmp_user_modif.nom_prenom_userColumn)
                Case eModLstNote.id_categorie ' Catégorie
                    t_Cols(i) = New VSDataGridJoinTextBoxColumn(i, "crmp_categorie_mem_crmd_memo", ds_ListeNotes.crmp_categorie_mem.lib_categorie_memoColumn)
                Case Else
                    t_Cols(i) = New VSDataGridTextBoxColumn(i)
            End Select
            ' One shared handler formats every column; it only acts on the type and attachment
            ' columns and colours the rows.
            AddHandler t_Cols(i).CellFormat, AddressOf ListeNotes_FormatterCellules

        Next

        With gri_ListeNotes
            .CaptionText = g_Local.GetText("_#1186", "Liste des notes")
            .TableStyles.Add(ts_Style)
            .AllowNavigation = False
        End With

        With ts_Style
            .GridColumnStyles.AddRange(t_Cols)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' MappingName ties this style to the crmd_memo table, which is the table behind
            ' dv_ListeNotes when the grid is bound.
            .MappingName = "crmd_memo"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With


        With t_Cols(eModLstNote.date_creation)
            .HeaderText = g_Local.GetText("_#1160", "Créé le")
            .MappingName = "date_creation"
            .ColumnType = eTextBoxColumnType.DateOnly
            .Width = 70
        End With

        With t_Cols(eModLstNote.id_user_creation)
            .HeaderText = g_Local.GetText("_#1161", "Créé par")
            .MappingName = "crmp_user_crea.nom_prenom_user"
            .ColumnType = eTextBoxColumnType.Text
            .Width = 130
        End With

        With t_Cols(eModLstNote.date_modif)
            .HeaderText = g_Local.GetText("_#1162", "Modifié le")
            .MappingName = "date_modif"
            .ColumnType = eTextBoxColumnType.DateOnly
            .Width = 70
        End With

        With t_Cols(eModLstNote.id_user_modif)
            .HeaderText = g_Local.GetText("_#1163", "Modifié par")
            .MappingName = "crmp_user_modif.nom_prenom_user"
            .ColumnType = eTextBoxColumnType.Text
            .Width = 130
        End With


        With t_Cols(eModLstNote.id_table)
            .HeaderText = ""
            .MappingName = "id_table"
            ' This column shows an icon chosen in ListeNotes_FormatterCellules from the table
            ' code, not the number itself.
            .ColumnType = eTextBoxColumnType.TypeImage
            .ImageList = ima_TypeObjet
            .Width = 30
        End With

        With t_Cols(eModLstNote.id_objet_concerne)
            .HeaderText = g_Local.GetText("_#1164", "Objet  concerné")
            .MappingName = "objet_concerne"
            .ColumnType = eTextBoxColumnType.Text
            .Width = 200
            ' Only the object and note text columns autosize, so CalcAutosize shares the remaining
            ' width between these two.
            .Autosize = True
        End With

        With t_Cols(eModLstNote.premiere_ligne)
            .HeaderText = g_Local.GetText("_#1165", "Notes")
            .MappingName = "premiere_ligne"
            .ColumnType = eTextBoxColumnType.Text
            .Width = 200
            .Autosize = True
        End With


        With t_Cols(eModLstNote.id_pj)
            .HeaderText = g_Local.GetText("_#1166", "PJ")
            ' The attachment column reads the first document id of the note; a value above 0 shows
            ' the attachment icon.
            .MappingName = "premier_id_doc"
            .ColumnType = eTextBoxColumnType.TypeImage
            .ImageList = ima_TypeObjet
            .Width = 30
        End With


        With t_Cols(eModLstNote.id_categorie)
            .HeaderText = g_Local.GetText("_#0277", "Catégorie")
            .MappingName = "id_categorie_memo"
            .ColumnType = eTextBoxColumnType.Text
            .Width = 130
        End With


        ' With width 0 the column is invisible, but the double-click handler still reads the note
        ' id from it.
        With t_Cols(eModLstNote.id_memo)
            .HeaderText = ""
            .MappingName = "id_memo"
            .ColumnType = eTextBoxColumnType.Integer
            .Width = 0
        End With


        ' Also hidden: it keeps the key of the concerned object, which ListeNotes_VoirObjet and
        ' ListeNotes_VoirNote receive.
        With t_Cols(eModLstNote.id_cle_table)
            .HeaderText = ""
            .MappingName = "id_cle_table"
            .ColumnType = eTextBoxColumnType.Integer
            .Width = 0
        End With

        gri_ListeNotes.CalcAutosize()

    End Function

    ''' <summary>
    ''' Charge le datagrid de la liste des notes
    ''' </summary>
    ''' <returns>Boolean</returns>
    Private Function ListeNotes_ChargerGrille() As Boolean

        ' Does nothing until the form has finished loading, so early events during start-up cannot
        ' trigger a load.
        If Not _FormulaireCharge Then Exit Function
        Dim _crs As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' The grid is detached before the dataset is cleared and refilled, so it never draws rows
        ' from a half-loaded table. DoEvents lets the screen repaint meanwhile.
        gri_ListeNotes.DataSource = Nothing
        dv_ListeNotes = New DataView
        ds_ListeNotes.Clear()
        My.Application.DoEvents()

        _AppMemo_ListeNotes = New claAppMemo(_oBag)

        With _AppMemo_ListeNotes
            ' Fills ds_ListeNotes, with the already loaded company, opportunity, action, contact
            ' and group lists passed alongside.
            .Fill_Liste_Notes(ds_ListeNotes, ds_ListeSociete, ds_ListeOpport, ds_ListeAction_General, ds_ListeContact, ds_ListeGroupe)
        End With

        dv_ListeNotes.Table = ds_ListeNotes.crmd_memo

        ' The filter is applied before the view is bound back to the grid, so the grid first
        ' appears already filtered.
        ListeNotes_Filtrer_Liste()

        gri_ListeNotes.DataSource = dv_ListeNotes


        Formulaire_Rafraichir_Bar_Statut()

        Me.Cursor = _crs

        Return True

    End Function

    ''' <summary>
    ''' Filtre la liste des notes
    ''' </summary>
    Private Sub ListeNotes_Filtrer_Liste()

        ' Builds one RowFilter expression from every control, then sorts the view; it runs after a
        ' load and whenever a filter control changes.
        Cursor.Current = Cursors.WaitCursor

        gri_ListeNotes.UnSelectAllRows()

        Dim _blnPremier As Boolean = False
        Dim _strObjets As String = ""

        Dim _strFilter As String = ""

        ' Each checked type adds its table code to a comma-separated list; _blnPremier records
        ' that a code is already present so later ones get a separator. With Action and Contact
        ' checked the result is "id_table IN (<action code>,<contact code>)".
        If chk_ListeNotes_Filtre_Action.Checked Then
            _strObjets = eSchemaTable.crmd_action
            _blnPremier = True
        End If

        If chk_ListeNotes_Filtre_Contact.Checked Then
            If _blnPremier Then
                _strObjets &= ","
            End If
            _strObjets &= eSchemaTable.crmd_contact
            _blnPremier = True
        End If

        If chk_ListeNotes_Filtre_Groupe.Checked Then
            If _blnPremier Then
                _strObjets &= ","
            End If
            _strObjets &= eSchemaTable.crmd_groupe
            _blnPremier = True
        End If

        If chk_ListeNotes_Filtre_Societe.Checked Then
            If _blnPremier Then
                _strObjets &= ","
            End If
            ' One checkbox covers two tables, so company notes include both head-office and
            ' establishment notes.
            _strObjets &= eSchemaTable.crmd_societe & "," & eSchemaTable.crmd_etablissement
            _blnPremier = True
        End If

        If chk_ListeNotes_Filtre_Opport.Checked Then
            If _blnPremier Then
                _strObjets &= ","
            End If
            _strObjets &= eSchemaTable.crmd_opport_info
            _blnPremier = True
        End If

        ' With no type checked the filter compares id_table to -1 instead of building an empty IN
        ' () list.
        If _blnPremier Then
            _strFilter = "id_table IN (" & _strObjets & ")"
        Else
            _strFilter = "id_table = -1 "
        End If

        If chk_ListeNotes_Filtre_AvecPJ.Checked Then
            _strFilter &= " AND premier_id_doc > 0 "
        End If

        If cbo_ListeNotes_Categorie.SelectedValueMember <> 0 Then
            _strFilter &= " AND id_categorie_memo = " & cbo_ListeNotes_Categorie.SelectedValueMember.ToString
        End If

        If cbo_ListeNotes_CreerPar.SelectedValueMember <> 0 Then
            _strFilter &= " AND  (id_user_creation = " & cbo_ListeNotes_CreerPar.SelectedValueMember.ToString
            _strFilter &= " OR id_user_modif = " & cbo_ListeNotes_CreerPar.SelectedValueMember.ToString & ")"
        End If

        ' The start date keeps a note when it was either created or modified on or after that day.
        If Not txt_ListeNotes_CreerDu.IsNullDate Then
            _strFilter &= " AND (date_creation >= " & PrepareDate(txt_ListeNotes_CreerDu.BoxDate)
            _strFilter &= " OR  date_modif>= " & PrepareDate(txt_ListeNotes_CreerDu.BoxDate) & ")"
        End If

        If Not txt_ListeNotes_CreerAu.IsNullDate Then
            Dim _dtmTmp As Date = txt_ListeNotes_CreerAu.BoxDate
            ' The end date is moved one day ahead and compared with a strict less-than, so the
            ' whole end day is included. For an end of day D, a note modified late on D is still
            ' before D+1 and is kept. Both creation and modification dates must fall before that
            ' bound.
            _dtmTmp = DateAdd(DateInterval.Day, 1, _dtmTmp)
            _strFilter &= " AND (date_creation < " & PrepareDate(_dtmTmp)
            _strFilter &= " AND date_modif < " & PrepareDate(_dtmTmp) & ")"
        End If

        ' SelectedIndex -1 means nothing is chosen in the view combo, and then no visibility
        ' clause is added.
        If cbo_VoirListeNotes.SelectedIndex > -1 Then
            Select Case cbo_VoirListeNotes.SelectedValueMember
                Case Globals.eChercheNotes.Toutes
                    ' "Toutes" keeps any row flagged visible at some level, plus the user's own
                    ' notes whatever their flags.
                    _strFilter &= " AND (filtre_tous = true OR filtre_equipe = true OR filtre_mes = true " & _
                        "OR id_user_creation = " & g_WinUser.ID_User.ToString & " OR id_user_modif = " & g_WinUser.ID_User.ToString & ")"
                Case Globals.eChercheNotes.Equipe
                    _strFilter &= " AND filtre_equipe = true"
                Case Globals.eChercheNotes.Concerne
                    _strFilter &= " AND filtre_mes = true"
                Case Globals.eChercheNotes.Mes
                    _strFilter &= " AND (id_user_creation = " & g_WinUser.ID_User.ToString & " OR id_user_modif = " & g_WinUser.ID_User.ToString & ")"
            End Select
        End If


        If txt_RechercheObjetListeNotes.BoxText.Trim.Length > 0 Then
            ' Single quotes are doubled so the text stays inside the LIKE literal; for example
            ' "it's" becomes "it''s". The leading and trailing % make it a contains search.
            _strFilter &= " AND objet_concerne LIKE '%" & txt_RechercheObjetListeNotes.BoxText.Trim.Replace("'", "''") & "%' "
        End If

        If txt_RechercheNoteListeNotes.BoxText.Trim.Length > 0 Then
            _strFilter &= " AND memo LIKE '%" & txt_RechercheNoteListeNotes.BoxText.Trim.Replace("'", "''") & "%' "
        End If

        Try

            If dv_ListeNotes.Table IsNot Nothing Then
                ' Turning off case sensitivity on the table makes the LIKE searches on object and
                ' note text ignore case.
                dv_ListeNotes.Table.CaseSensitive = False
                dv_ListeNotes.RowFilter = _strFilter
                ' Newest modifications come first, and id_memo orders notes that share the same
                ' modification date.
                dv_ListeNotes.Sort = "date_modif DESC, id_memo"
                ' Mono's DataView does not always tell of a new filter (an empty list that fills again): the grid rereads it
                If gri_ListeNotes.IsHandleCreated Then CType(gri_ListeNotes.BindingContext(dv_ListeNotes), CurrencyManager).Refresh()
            End If

        Catch

            ' If the expression is rejected, the filter is cleared so that all loaded notes are
            ' shown, and a message is displayed.
            dv_ListeNotes.RowFilter = ""
            MsgBox("Internal error : ListeNotes_Filtrer_Liste")
        End Try

        Formulaire_Rafraichir_Bar_Statut()

        ' Selecting row 0 puts the selection back on the first row after the earlier
        ' UnSelectAllRows.
        gri_ListeNotes.Select(0)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Formatte le datagrid de la liste des notes
    ''' </summary>
    Private Sub ListeNotes_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        ' Row colours are applied for every cell before the column-specific icon logic below.
        gri_ListeNotes.SetRowBrushes(e)

        Select Case e.Column

            Case eModLstNote.id_table
                ' The stored table code picks the icon. Companies and establishments get distinct
                ' icons even though a single checkbox filters both; an unlisted code leaves the
                ' image unchanged.
                Select Case gri_ListeNotes.Item(e.Row, eModLstNote.id_table)

                    Case eSchemaTable.crmd_action
                        e.ImageIndex = eImageType.ACT

                    Case eSchemaTable.crmd_opport_info
                        e.ImageIndex = eImageType.OP

                    Case eSchemaTable.crmd_societe
                        e.ImageIndex = eImageType.HQ

                    Case eSchemaTable.crmd_etablissement
                        e.ImageIndex = eImageType.ET

                    Case eSchemaTable.crmd_groupe
                        e.ImageIndex = eImageType.GRP

                    Case eSchemaTable.crmd_contact
                        e.ImageIndex = eImageType.CTC

                End Select

            Case eModLstNote.id_pj 'PJ


                ' Index -1 clears the image, so a row without an attachment shows an empty cell
                ' rather than an icon from another row.
                If gri_ListeNotes.Item(e.Row, eModLstNote.id_pj) > 0 Then
                    e.ImageIndex = eImageType.PJ
                Else
                    e.ImageIndex = -1
                End If

        End Select

    End Sub



    ''' <summary>
    ''' Visualiser un objet depuis l'écran Liste des notes
    ''' </summary>
    Private Sub ListeNotes_VoirObjet(ByVal p_TypeObjet As Integer, ByVal p_IdObjet As Integer)
        Select Case p_TypeObjet

            ' For companies and establishments nothing opens when the detail form has no instance;
            ' here, unlike the other cases, the configuration result is not checked before
            ' showing.
            Case eSchemaTable.crmd_societe, eSchemaTable.crmd_etablissement
                If frmDetailSociete.DefInstance Is Nothing Then Return
                Societe_plug_formulaire_detail()
                With frmDetailSociete.DefInstance
                    ' Navigation is reset to a single position holding only this id, so the detail
                    ' form cannot move on to other records.
                    ._oNavigation.Reset(eNavigation.ePosition.UNIQUE)
                    ._oNavigation.Add(p_IdObjet)
                    .Formulaire_Configurer(eModeSaisie.Consultation, eSchemaTypeRelation.Aucun, False)
                    Societe_show_formulaire_detail()
                End With

            Case eSchemaTable.crmd_action
                Action_plug_formulaire_detail()
                With frmDetailAction.DefInstance
                    ._oNavigation.Reset(eNavigation.ePosition.UNIQUE)
                    ._oNavigation.Index = 0
                    ._oNavigation.Add(p_IdObjet)
                    ' Forced parent ids are set to 0 so the action opens on its own, without being
                    ' tied to a company, establishment, contact or opportunity from an earlier
                    ' use.
                    ._Id_Societe_Forcee = 0
                    ._Id_Etablis_Force = 0
                    ._Id_Contact_Force = 0
                    ._Id_Opport_Force = 0
                    ' When configuration returns False the routine leaves before the form is
                    ' shown.
                    If Not .Formulaire_Configurer(eModeSaisie.Consultation) Then Exit Sub
                End With
                Action_show_formulaire_detail()

            Case eSchemaTable.crmd_opport_info
                Opport_plug_formulaire_detail()
                With frmDetailOpport.DefInstance
                    ._oNavigation.Reset(eNavigation.ePosition.UNIQUE)
                    ._oNavigation.Index = 0
                    ._oNavigation.Add(p_IdObjet)
                    ._Id_Societe_Forcee = 0
                    ._Id_Etablis_Force = 0
                    ._Id_Contact_Force = 0
                    If Not .Formulaire_Configurer(eModeSaisie.Consultation) Then Exit Sub
                End With
                Opport_show_formulaire_detail()

            Case eSchemaTable.crmd_groupe
                Groupe_plug_formulaire_detail()
                With frmDetailGroupe.DefInstance
                    ._oNavigation.Reset(eNavigation.ePosition.UNIQUE)
                    ._oNavigation.Index = 0
                    ._oNavigation.Add(p_IdObjet)
                    If Not .Formulaire_Configurer(eModeSaisie.Consultation) Then Exit Sub
                End With
                Groupe_show_formulaire_detail()

            Case eSchemaTable.crmd_contact
                Contact_plug_formulaire_detail()
                With frmDetailContact.DefInstance
                    ._oNavigation.Reset(eNavigation.ePosition.UNIQUE)
                    ._oNavigation.Index = 0
                    ._oNavigation.Add(p_IdObjet)
                    If Not .Formulaire_Configurer(eModeSaisie.Consultation, False) Then Exit Sub
                End With
                Contact_show_formulaire_detail()

        End Select

    End Sub

    ''' <summary>
    ''' Voir la note en double-cliquant dans la liste des notes
    ''' </summary>
    Private Sub ListeNotes_VoirNote(ByVal p_TypeObjet As Integer, ByVal p_IdObjet As Integer, ByVal p_IdNote As Integer)
        ' A new dialog is created on every call and shown modally in read-only consultation mode,
        ' so the list waits until it is closed.
        Dim _Win_Memo_VoirNote As New frmDialogMemo

        With _Win_Memo_VoirNote
            ._Id_Table = p_TypeObjet
            ._Id_Memo = p_IdNote
            ._Id_Cle = p_IdObjet
            ' No contact list is passed to the dialog in this read-only view.
            .ds_ListeContact = Nothing
            .Formulaire_Configurer(_oBag, eModeSaisie.Consultation)
            .ShowDialog()
        End With
        _Win_Memo_VoirNote = Nothing

    End Sub

    ''' <summary>
    ''' Double-clique dans la liste des notes
    ''' </summary>
    Private Sub gri_ListeNotes_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeNotes.DoubleClick
        ' A negative row means the click was not on a data row, for example on the header.
        If e.Row < 0 Then
            Exit Sub
        End If

        Select Case e.Column
            ' Clicks on the type icon or the object name open the concerned object; every other
            ' column opens the note. Both paths read their ids from hidden columns of the same
            ' row.
            Case eModLstNote.id_table, eModLstNote.id_objet_concerne
                ListeNotes_VoirObjet(CType(gri_ListeNotes.Item(e.Row, eModLstNote.id_table), Integer), CType(gri_ListeNotes.Item(e.Row, eModLstNote.id_cle_table), Integer))

            Case Else
                ListeNotes_VoirNote(CType(gri_ListeNotes.Item(e.Row, eModLstNote.id_table), Integer), CType(gri_ListeNotes.Item(e.Row, eModLstNote.id_cle_table), Integer), CType(gri_ListeNotes.Item(e.Row, eModLstNote.id_memo), Integer))

        End Select

    End Sub

#End Region

#End Region

End Class
