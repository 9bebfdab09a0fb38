' Saves a list's layout and selections to an INI-style file, and rebuilds the list grid from a
' shared field table, _dt_ChampRef. Each row of that table carries a field's Order, Width, Checked
' and FilterText. Grille_Memoriser_Colonnes copies the live grid's column order, widths and filter
' texts into that table. Grille_Creer_TableStyle then makes one blank column per checked row,
' Grille_Generer_Colonnes maps those blanks by ascending Order and appends newly checked fields,
' and Grille_Restaurer_Filtres puts the filter texts back by column index. Grille_Charger and
' Grille_Reorganiser run that sequence around refilling the dataset, detaching the grid's data
' source before restyling and binding _dv_Liste again after.
Option Strict Off
Option Explicit On
Imports Reflex.Constantes
Imports CalreVo.Controls
Imports CalreVo.CommonWin
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports CalreVo.Reflex.Client.Common.Affichage.Composant.Vue

Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the file from scratch: the old file is deleted first, so keys from an earlier save
    ''' that are not written again do not survive. Columns are written as Col_n / Width_n pairs,
    ''' criteria and filters are keyed by field name or text-box Tag, and form controls go through
    ''' Formulaire_Serialiser section by section.
    ''' </summary>
    Private Sub Fichier_Ecrire()

        'Ecrit sur le disque la configuration affichage/critere/filtre/tri/option de la liste
        '----------------------------------------------------------------------------------------

        Dim m_Col As DataGridColumnStyle
        Dim m_ColNo As Integer
        Dim m_ctCol As String
        Dim m_Row As dsListeConfig.dtListeChampRow
        Dim m_ValueS As String
        Dim m_NoFil As Integer
        Dim m_NoCri As Integer
        Dim m_NoTri As Integer

        ' The status text and wait cursor are set before the work, and Application.DoEvents lets
        ' the form repaint them while the save runs on the UI thread.
        ss_Liste_Texte.Text = g_Local.GetText("_#0694", "Sauvegarde en cours") & "..."
        Cursor.Current = Cursors.WaitCursor : Application.DoEvents()

        'Supprimer le fichier
        If My.Computer.FileSystem.FileExists(_Path_Fichier_Liste) Then
            My.Computer.FileSystem.DeleteFile(_Path_Fichier_Liste)
        End If
        ' _Serial is used by Formulaire_Serialiser for every control written below, so it must be
        ' set up here and is only released at the end of the method.
        _Serial = New ClaIniFile
        _Serial.SetFilePath(_Path_Fichier_Liste)

        'Section General
        _Serial.WriteKey(_ctSection_Document, "Version", CStr(_ctVersionFichier))
        _Serial.WriteKey(_ctSection_Document, "aff_general", _Aff_General.ToString)
        _Serial.WriteKey(_ctSection_Document, "aff_detail_societe", _Aff_Detail_Societe.ToString)

        'Passe le modèle en mode personnalisé
        Formulaire_Retablir_Defaut()

        'Section Liste des champs
        _Serial.DeleteSection(_ctSection_ListeChamps)

        ' When a table style exists the grid itself is the source, so columns the user dragged or
        ' resized are saved in their on-screen order, with index n giving Col_n and Width_n.
        If _gri_Liste.TableStyles.Count > 0 Then 'Liste déjà affichée
            For m_ColNo = 0 To _gri_Liste.TableStyles(0).GridColumnStyles.Count - 1
                m_Col = _gri_Liste.TableStyles(0).GridColumnStyles(m_ColNo)

                m_ctCol = "Col_" & m_ColNo
                _Serial.WriteKey(_ctSection_ListeChamps, m_ctCol, m_Col.MappingName)

                m_ctCol = "Width_" & m_ColNo
                _Serial.WriteKey(_ctSection_ListeChamps, m_ctCol, m_Col.Width.ToString)

            Next m_ColNo

        Else 'C'est la premiere fois que l'on affiche la liste

            ' Without a grid, positions come from the field table: checked rows that already have
            ' an Order keep it as their index, and m_ColNo tracks the highest one so the second
            ' pass can append after it.
            m_ColNo = -1
            For Each m_Row In _dt_ChampRef
                If m_Row.Order > -1 Then
                    'Liste des colonnes cochées
                    If m_Row.Checked Then
                        If m_Row.Order > m_ColNo Then m_ColNo = m_Row.Order

                        m_ctCol = "Col_" & m_Row.Order
                        _Serial.WriteKey(_ctSection_ListeChamps, m_ctCol, m_Row.FieldName)

                        m_ctCol = "Width_" & m_Row.Order
                        _Serial.WriteKey(_ctSection_ListeChamps, m_ctCol, m_Row.Width.ToString)
                    End If
                End If
            Next m_Row
            ' Checked rows with Order -1 follow the highest stored index, in table order. For
            ' example, checked rows with Order 0 and 1 plus two with Order -1 give Col_0, Col_1,
            ' Col_2 and Col_3. If no checked row has an Order, m_ColNo is still -1 and the first
            ' appended field becomes Col_0.
            For Each m_Row In _dt_ChampRef
                If m_Row.Order = -1 Then
                    'Liste des colonnes décochées
                    If m_Row.Checked Then
                        m_ColNo = m_ColNo + 1

                        m_ctCol = "Col_" & m_ColNo
                        _Serial.WriteKey(_ctSection_ListeChamps, m_ctCol, m_Row.FieldName)

                        m_ctCol = "Width_" & m_ColNo
                        _Serial.WriteKey(_ctSection_ListeChamps, m_ctCol, m_Row.Width.ToString)
                    End If
                End If
            Next m_Row
        End If

        'Section Criteres
        For m_NoCri = 0 To _tab_txt_Select.GetUpperBound(0)
            ' Only criterion slots that have a field name are written, keyed by that field name.
            If Not String.IsNullOrEmpty(_tab_FieldName_Select(m_NoCri)) Then

                m_ValueS = _tab_txt_Select(m_NoCri).BoxText

                ' Each equals sign in the value is written as &equal;, so the stored value holds
                ' no equals sign besides the one separating key and value.
                m_ValueS = m_ValueS.Replace("=", "&equal;")

                _Serial.WriteKey(_ctSection_Criteres, _tab_FieldName_Select(m_NoCri), m_ValueS)
            End If
        Next m_NoCri

        'Section Affichage
        If _Contexte_AxeTemporel Then
            ' Which controls are saved depends on the list's context flags and table, so a file
            ' only holds the selection controls that apply to the list it was saved from.
            Formulaire_Serialiser(_ctSection_Selection, cbo_AxeTemporel, False)

            Formulaire_Serialiser(_ctSection_Selection, rad_AxeTemporel_Tout)
            Formulaire_Serialiser(_ctSection_Selection, rad_AxeTemporel_cbo)
            Formulaire_Serialiser(_ctSection_Selection, rad_AxeTemporel_Plage)

            Formulaire_Serialiser(_ctSection_Selection, cbo_AxeTemporel_Periode, True)
            Formulaire_Serialiser(_ctSection_Selection, upd_AxeTemporel_NbPeriodes)
            Formulaire_Serialiser(_ctSection_Selection, chk_AxeTemporel_PeriodeEnCours)

            Formulaire_Serialiser(_ctSection_Selection, dat_AxeTemporel_du)
            Formulaire_Serialiser(_ctSection_Selection, dat_AxeTemporel_au)
        End If

        If _Contexte_TypeRelation Then
            Formulaire_Serialiser(_ctSection_Selection, chk_Suspects)
            Formulaire_Serialiser(_ctSection_Selection, chk_Prospects)
            Formulaire_Serialiser(_ctSection_Selection, chk_Clients)
            Formulaire_Serialiser(_ctSection_Selection, chk_Fournisseurs)
            Formulaire_Serialiser(_ctSection_Selection, chk_Partenaires)
            Formulaire_Serialiser(_ctSection_Selection, chk_Concurrents)
            Formulaire_Serialiser(_ctSection_Selection, chk_Sans_Societe)

        End If

        If _Contexte_TableListe = eSchemaTable.crmd_action Then
            'Filtre sur les actions
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Famille1)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Famille2)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Famille3)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Famille4)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Famille5)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Famille6)

            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Etat0)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Etat1)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Etat2)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Etat3)

            Formulaire_Serialiser(_ctSection_Selection, dat_DateAction_du)
            Formulaire_Serialiser(_ctSection_Selection, dat_DateAction_au)
            Formulaire_Serialiser(_ctSection_Selection, dat_DateEcheanceAction_du)
            Formulaire_Serialiser(_ctSection_Selection, dat_DateEcheanceAction_au)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreAction_Retard)

            Formulaire_Serialiser(_ctSection_Selection, chk_Action_Suspects)
            Formulaire_Serialiser(_ctSection_Selection, chk_Action_Prospects)
            Formulaire_Serialiser(_ctSection_Selection, chk_Action_Clients)
            Formulaire_Serialiser(_ctSection_Selection, chk_Action_Fournisseurs)
            Formulaire_Serialiser(_ctSection_Selection, chk_Action_Partenaires)
            Formulaire_Serialiser(_ctSection_Selection, chk_Action_Concurrents)
            Formulaire_Serialiser(_ctSection_Selection, chk_Action_Sans_Societe)
        End If

        If _Contexte_TableListe = eSchemaTable.crmd_contact Then
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreContact_Decideurs)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreContact_Signataires)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreContact_Principal)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreContact_Principal_Etablis)
        End If

        If _Contexte_TableListe = eSchemaTable.crmd_opport_info Then
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreOpport_Bas)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreOpport_Normal)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreOpport_Haut)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreOpport_Cloture)
            Formulaire_Serialiser(_ctSection_Selection, dat_Opport_Creation_Du)
            Formulaire_Serialiser(_ctSection_Selection, dat_Opport_Creation_Au)
            Formulaire_Serialiser(_ctSection_Selection, dat_Opport_Signature_Du)
            Formulaire_Serialiser(_ctSection_Selection, dat_Opport_Signature_Au)
            Formulaire_Serialiser(_ctSection_Selection, cbo_Opport_Etape, False)
            Formulaire_Serialiser(_ctSection_Selection, trk_Opport_Probabilite)
        End If

        If _Contexte_TableListe = eSchemaTable.crmk_devis Then
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreDevis_Representatif)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreDevis_Accepte)
            Formulaire_Serialiser(_ctSection_Selection, chk_FiltreDevis_Renouvellement)
        End If

        If _Contexte_TableListe = eSchemaTable.crmk_commande Then
            Formulaire_Serialiser(_ctSection_Selection, chk_Cde_commerciale)
            Formulaire_Serialiser(_ctSection_Selection, chk_Cde_production)
            Formulaire_Serialiser(_ctSection_Selection, chk_Cde_Autre)
        End If

        If _Contexte_TypeCube = eTypeCube.Prixrevient Then
            Formulaire_Serialiser(_ctSection_Selection, chk_Cde_dossier_histo)
            Formulaire_Serialiser(_ctSection_Selection, chk_Cde_dossier_clos)
        End If

        Formulaire_Serialiser(_ctSection_Selection, chk_InclureAnnule)

        ' Line breaks in the advanced filter are replaced with &crlf, so the whole text fits on
        ' the single line an INI value occupies.
        _Serial.WriteKey(_ctSection_Selection, _ctKeyFiltreAvance, _FiltreAvance.Replace(vbCrLf, "&crlf"))

        'Section Filtre
        For m_NoFil = 0 To _ctMaxFiltre
            ' The filter loop runs from 0 to _ctMaxFiltre inclusive. A filter box is saved only
            ' when its Tag is non-empty, the Tag string becomes the key, and the value gets the
            ' same &equal; encoding as the criteria.
            If Not String.IsNullOrEmpty(CStr(_tab_txt_Filtre(m_NoFil).Tag)) Then

                m_ValueS = _tab_txt_Filtre(m_NoFil).BoxText

                m_ValueS = m_ValueS.Replace("=", "&equal;")

                _Serial.WriteKey(_ctSection_Filtres, _tab_txt_Filtre(m_NoFil).Tag, m_ValueS)
            End If
        Next m_NoFil

        'Section Options
        For m_NoTri = 0 To _tab_cbo_Sort.GetUpperBound(0)
            ' Each sort level saves its combo and its descending-order radio button, one pair per
            ' entry of _tab_cbo_Sort.
            Formulaire_Serialiser(_ctSection_Options, _tab_cbo_Sort(m_NoTri), False)
            Formulaire_Serialiser(_ctSection_Options, _tab_rad_SortDesc(m_NoTri))
        Next m_NoTri

        Formulaire_Serialiser(_ctSection_Options, chk_PageBreak)
        Formulaire_Serialiser(_ctSection_Options, cbo_PageBreak, False)
        Formulaire_Serialiser(_ctSection_Options, chk_BreakSumPrinted)
        Formulaire_Serialiser(_ctSection_Options, chk_ReportSumPrinted)

        'Section Publipostage
        Formulaire_Serialiser(_ctSection_Publipostage, chk_ActiverPublipostage)
        Formulaire_Serialiser(_ctSection_Publipostage, txt_ModelePublipostage)
        Formulaire_Serialiser(_ctSection_Publipostage, chk_ActuAutoPublipostage)

        _Serial = Nothing
        ' The mode is switched to Modification before Formulaire_Agencer runs, so that call sees
        ' the list as already saved.
        _ModeSaisie = eModeSaisie.Modification

        ss_Liste_Texte.Text = g_Local.GetText("_#0831", "Sauvegarde du modèle réalisée avec succès.")

        'Rafraichit l'affichage
        Cursor.Current = Cursors.Default

        Formulaire_Agencer()

    End Sub

    ''' <summary>
    ''' Sets the fixed look and behaviour of the result grid: read-only, no row headers, alternating
    ''' light yellow rows, column moving allowed, no row selection, and localized texts for the
    ''' export steps. Because columns can be moved, Grille_Memoriser_Colonnes must read the column
    ''' order back from the grid.
    ''' </summary>
    Private Sub Grille_Initialisation()
        'Initialise les propriétés de la grille
        '--------------------------------------

        With _gri_Liste
            .DataMember = ""

            With _gri_Liste
                .RowHeaderWidth = 16
                .ReadOnly = True
                .RowHeadersVisible = False
                .UseAlternateColor = True
                .AllowColumnMoving = True
                .AllowDrop = True
                .AlternatingBackColor = Color.LightYellow
                .CaptionText = ""
                .RowSelectionEnabled = False
                .ExportStartStepMessage = g_Local.GetText("_#1022", "Ouverture du tableur")
                .ExportLinesStepMessage = g_Local.GetText("_#1023", "Transfert des lignes #1 à #2")
            End With

        End With

    End Sub

    ''' <summary>
    ''' Captures the current column order, widths and filter texts into the field table before
    ''' anything is torn down, since Grille_Memoriser_Colonnes does nothing once the table styles
    ''' are cleared. It then detaches the data source and the filter and sort helpers from the grid,
    ''' and removes its style.
    ''' </summary>
    Private Sub Grille_RAZ()
        ' Réinitialise la grille
        ' ----------------------

        Grille_Memoriser_Colonnes()
        ' Passe la grille au mode données et le select
        gri_Liste.DataSource = Nothing
        grf_Liste.DataGrid = Nothing
        grs_Liste.DataGrid = Nothing

        gri_Liste.TableStyles.Clear()

    End Sub


    ''' <summary>
    ''' Builds one unmapped column per checked field row, each numbered by its index and wired to
    ''' the cell-format and width-change handlers. The count must match the number of checked rows
    ''' Grille_Generer_Colonnes visits, since that method fills these columns by index.
    ''' </summary>
    Private Sub Grille_Creer_TableStyle()

        Dim m_Ts As New DataGridTableStyle
        Dim m_Col(-1) As VSDataGridTextBoxColumn
        Dim m_NbCol As Integer
        Dim m_ColNo As Integer


        m_NbCol = 0

        ' Compute counts the checked rows. With none, ReDim (-1) leaves an empty array and the
        ' AddRange below is skipped, giving a style with no columns.
        m_NbCol = CInt(_dt_ChampRef.Compute("count(checked)", "checked=TRUE"))
        ReDim m_Col(m_NbCol - 1)

        For m_ColNo = 0 To m_NbCol - 1
            m_Col(m_ColNo) = New VSDataGridTextBoxColumn(m_ColNo)
            AddHandler m_Col(m_ColNo).CellFormat, AddressOf Grille_FormatterCellules
            AddHandler m_Col(m_ColNo).WidthChanged, AddressOf Grille_ColumnWidthChanged
        Next m_ColNo

        ' Any previous style is removed, so TableStyles(0), which the other methods read, is
        ' always this new one.
        gri_Liste.TableStyles.Clear()
        With m_Ts
            If m_NbCol > 0 Then
                .GridColumnStyles.AddRange(m_Col)
            End If
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' A DataGrid applies a table style only to a table whose name matches MappingName, so
            ' the list table bound later must be named dt_liste.
            .MappingName = "dt_liste"
            .ReadOnly = True
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowSorting = True
            ' GridLineStyle was set to None above; this later Solid assignment is the value the
            ' style keeps.
            .GridLineStyle = DataGridLineStyle.Solid

        End With
        gri_Liste.TableStyles.Add(m_Ts)
    End Sub

    ''' <summary>
    ''' Fills the blank columns from the field table in two passes. The index m_ColNo advances by
    ''' one per checked row, so column i gets the i-th checked field. The dataset must exist,
    ''' because each column is checked against its first table.
    ''' </summary>
    Private Sub Grille_Generer_Colonnes()

        Dim m_Col As VSDataGridTextBoxColumn
        Dim m_Dv As DataView
        Dim m_ColOrder As Integer
        Dim m_ColNo As Integer
        Dim m_Row As dsListeConfig.dtListeChampRow
        Dim m_OrderAffiche As Boolean = False

        m_Dv = New DataView

        If _ds_Liste Is Nothing OrElse _ds_Liste.Tables.Count = 0 Then
            MsgBox("Internal Error - the list dataset is empty", vbCritical, "")
            Exit Sub
        End If

        m_ColOrder = -1
        m_ColNo = -1

        ' Walks Order values 0, 1, 2 and so on, taking the first row holding each value. An
        ' unchecked row with that Order keeps the walk going but takes no column, and the walk
        ' ends at the first Order value no row holds. For instance, rows with Order 0 checked, 1
        ' unchecked and 2 checked fill columns 0 and 1, then stop at Order 3.
        Do
            m_ColOrder += 1
            m_OrderAffiche = False

            For Each m_Row In _dt_ChampRef
                If m_Row.Order = m_ColOrder Then
                    m_OrderAffiche = True
                    If m_Row.Checked Then
                        m_ColNo += 1
                        m_Col = CType(gri_Liste.TableStyles(0).GridColumnStyles(m_ColNo), VSDataGridTextBoxColumn)
                        Grille_Formatter_Colonne(m_Col, m_Row)
                    End If
                    ' Only one row is taken per Order value; any further row with the same Order
                    ' is not used here.
                    Exit For
                End If
            Next m_Row
        Loop While m_OrderAffiche

        'Tri par ordre d'apparition dans le picker dans les colonnes non cochées	
        m_Dv.Table = _dt_ChampRef
        ' Checked fields with Order -1 are appended in picker order, and each gets its column
        ' index as its new Order, so a later Grille_Memoriser_Colonnes or Fichier_Ecrire finds
        ' them placed. Continuing the example, two such fields become columns 2 and 3 with Order 2
        ' and 3.
        m_Dv.RowFilter = "order=-1 AND checked=TRUE"
        m_Dv.Sort = "pickerposition"
        For Each m_RV As DataRowView In m_Dv
            m_Row = CType(m_RV.Row, dsListeConfig.dtListeChampRow)
            m_ColNo += 1
            m_Row.Order = CShort(m_ColNo)
            m_Col = CType(gri_Liste.TableStyles(0).GridColumnStyles(m_ColNo), VSDataGridTextBoxColumn)
            Grille_Formatter_Colonne(m_Col, m_Row)
        Next m_RV

    End Sub


    ''' <summary>
    ''' Runs the full reload: checks the input, refills the dataset, then rebuilds the columns and
    ''' rebinds. When p_ChargerListeVide is True, the dataset is filled in its empty mode and the
    ''' criteria tab is shown instead of the results.
    ''' </summary>
    Private Sub Grille_Charger(Optional ByVal p_ChargerListeVide As Boolean = False)
        ' Formate les colonnes de la grille et remplir le dataset
        '--------------------------------------------------

        If Not Formulaire_Controler_Saisie() Then
            ' If the input check fails nothing is reloaded, and the current grid stays as it is.
            Exit Sub
        End If

        ss_Liste_Texte.Text = g_Local.GetText("_#0634", "Calcul en cours, merci de patienter ...")
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        Me.Grille_Creer_Dataset()

        ' On a failed fill the method stops with the status text cleared, before the grid's style
        ' or data source is touched.
        If Not Me.Liste_Remplir_Dataset(p_ChargerListeVide, eDemandeRequeteSQL.Aucune) Then
            ss_Liste_Texte.Text = ""
            Exit Sub
        End If


        ' The column layout is read from the grid while its old style still exists, because
        ' Grille_Creer_TableStyle clears it next.
        Grille_Memoriser_Colonnes()

        'Dissocie la grille du DS
        gri_Liste.DataSource = Nothing

        ' The source is detached before restyling, and _dv_Liste is bound only after the columns
        ' are mapped, so the grid is not bound while its columns are still unmapped.
        Grille_Creer_TableStyle()

        Grille_Generer_Colonnes()

        'Relit le DS pour créer les colonnes
        gri_Liste.DataSource = _dv_Liste

        ' The filter and sort helpers are attached only after the grid is bound. Filter texts are
        ' restored before BuildFilter builds the filter tabs from them.
        grf_Liste.DataGrid = gri_Liste
        grs_Liste.DataGrid = gri_Liste

        Grille_Restaurer_Filtres()

        ' Construit les onglets de filtre
        grf_Liste.BuildFilter()

        ' Trie et filtre les données
        Me.Grille_Filtrer_Liste()

        ' After a complete load, the flag asking for a recalculation is cleared.
        _RecalculerListe = False

        If p_ChargerListeVide Then
            ongr_Liste.SelectedTab = ong_Criteres
            ss_Liste_Texte.Text = ""
        Else
            ongr_Liste.SelectedTab = ong_Resultat
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same rebuild as Grille_Charger, used after a column move, but with three differences: there
    ''' is no input check, the load is always non-empty, and the layout is captured before the
    ''' dataset is rebuilt. The filter and sort helpers keep their grid and are refreshed rather
    ''' than reattached.
    ''' </summary>
    Private Sub Grille_Reorganiser()
        'Reconstruit la liste après déplacement d'une colonne

        Dim m_Texte As String

        m_Texte = g_Local.GetText("_#0693", "Construction de la liste") 'voulu
        ss_Liste_Texte.Text = g_Local.GetText("_#0634", "Calcul en cours, merci de patienter ...")
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        Grille_Memoriser_Colonnes()

        Me.Grille_Creer_Dataset()
        If Not Me.Liste_Remplir_Dataset(False, eDemandeRequeteSQL.Aucune) Then
            ss_Liste_Texte.Text = ""
            Exit Sub
        End If
        gri_Liste.DataSource = Nothing

        Grille_Creer_TableStyle()
        Grille_Generer_Colonnes()

        gri_Liste.DataSource = _dv_Liste
        grf_Liste.Refresh()
        grs_Liste.Refresh()

        Grille_Restaurer_Filtres()

        ' Construit les onglets de filtre
        grf_Liste.BuildFilter()

        ' Trie et filtre les données
        Me.Grille_Filtrer_Liste()

        ongr_Liste.SelectedTab = ong_Resultat
        Cursor.Current = Cursors.Default
        ss_Liste_Texte.Text = ""

    End Sub

    ''' <summary>
    ''' Maps a column to its field and applies the field's header, width, total display and display
    ''' style. If the field is absent from the dataset's first table, an error box is shown and the
    ''' column is left unmapped.
    ''' </summary>
    Private Sub Grille_Formatter_Colonne(ByVal p_Col As VSDataGridTextBoxColumn, ByVal p_Row As dsListeConfig.dtListeChampRow)
        'Crée une colonne dans la grille à partir du DT de config

        If Not _ds_Liste.Tables(0).Columns.Contains(p_Row.FieldName) Then
            MsgBox("Internal Error - Column " & p_Row.FieldName & " not found in the list dataset", vbCritical, "")
            Exit Sub
        End If

        With p_Col
            .HeaderText = p_Row.HeaderText
            .MappingName = p_Row.FieldName
            .Width = p_Row.Width
            .SumVisible = p_Row.SumVisible
            .ColumnType = _Win_Liste.Convert_IdStyle_to_ColumnType(p_Row.id_Style)

            ' Dates get fixed day/month/year patterns. Each numeric style is right-aligned, shows
            ' zero as a value and mostly adds a unit suffix. Styles without a case keep the
            ' column's defaults.
            Select Case p_Row.id_Style
                Case eSchemaStyleChampListe.seChampListe_Calend
                    .Format = "dd/MM/yyyy"

                Case eSchemaStyleChampListe.seChampListe_DateHeure
                    .Format = "dd/MM/yyyy HH:mm"

                Case eSchemaStyleChampListe.seChampListe_Num_Entier
                    .TextAlignment = StringAlignment.Far
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                Case eSchemaStyleChampListe.seChampListe_Num_Monetaire
                    .TextAlignment = StringAlignment.Far
                    .DecimalDigits = p_Row.DecimalDigits
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                ' The amount styles take their unit from the currency returned by
                ' Switch_Get_Devise.
                Case eSchemaStyleChampListe.seChampListe_Num_Montant
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = Switch_Get_Devise()
                    .DecimalDigits = p_Row.DecimalDigits
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                ' Monetaire_Large always shows 2 decimals, whatever the field row's DecimalDigits
                ' holds.
                Case eSchemaStyleChampListe.Monetaire_Large
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = Switch_Get_Devise()
                    .DecimalDigits = 2
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                Case eSchemaStyleChampListe.Tonnage
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = "T"
                    .DecimalDigits = p_Row.DecimalDigits
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                Case eSchemaStyleChampListe.Poids
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = "kg"
                    .DecimalDigits = p_Row.DecimalDigits
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                Case eSchemaStyleChampListe.Surface
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = "m²"
                    .DecimalDigits = p_Row.DecimalDigits
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                ' The percentage style does not set ThousandsVisible, unlike the other numeric
                ' styles.
                Case eSchemaStyleChampListe.seChampListe_Num_Pourcentage
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = "%"
                    .DecimalDigits = p_Row.DecimalDigits
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                Case eSchemaStyleChampListe.seChampListe_Num_Heure
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = "H"
                    .DecimalDigits = p_Row.DecimalDigits
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                Case eSchemaStyleChampListe.seChampListe_Num_Duree ' Durée en jour
                    .TextAlignment = StringAlignment.Far
                    .RightUnit = g_Local.GetText("_#1206", "J")
                    .DecimalDigits = p_Row.DecimalDigits
                    .ThousandsVisible = True
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Copies the grid's live layout into the field table. Every Order is first reset to -1, so a
    ''' field no longer shown in the grid ends up unplaced. Each column then gives its field its
    ''' current index, width and filter text; for example, a field dragged from position 2 to 0 gets
    ''' Order 0.
    ''' </summary>
    Private Sub Grille_Memoriser_Colonnes()
        'Memorise l'ordre et la taille des colonnes (pour réafficage de la liste)

        If _gri_Liste.TableStyles.Count = 0 Then Exit Sub
        Dim m_Col As DataGridColumnStyle
        Dim m_ColNo As Integer
        Dim m_Row As dsListeConfig.dtListeChampRow

        For Each m_Row In _dt_ChampRef
            m_Row.Order = -1
        Next m_Row

        For m_ColNo = 0 To _gri_Liste.TableStyles(0).GridColumnStyles.Count - 1
            m_Col = _gri_Liste.TableStyles(0).GridColumnStyles(m_ColNo)
            ' Fields are found by FieldName matched to the column's MappingName; a column with no
            ' matching row is skipped.
            m_Row = _dt_ChampRef.FindByFieldName(m_Col.MappingName)
            If Not m_Row Is Nothing Then
                m_Row.Order = CShort(m_ColNo)
                ' The width is narrowed to Short, so a width above 32767 would raise an overflow
                ' error.
                m_Row.Width = CShort(m_Col.Width)
                m_Row.FilterText = grf_Liste.FilterText(m_ColNo)
            End If
        Next m_ColNo

    End Sub

    ''' <summary>
    ''' Puts each field's saved filter text back on the filter box at the same column index. It
    ''' reads TableStyles(0) without a check, so it must run after Grille_Creer_TableStyle and
    ''' Grille_Generer_Colonnes have rebuilt the columns.
    ''' </summary>
    Private Sub Grille_Restaurer_Filtres()
        'Restaure les champs de filtre et les combos de tri
        '--------------------------------------

        Dim m_ColNo As Integer
        Dim m_Col As DataGridColumnStyle
        Dim m_Row As dsListeConfig.dtListeChampRow

        For m_ColNo = 0 To _gri_Liste.TableStyles(0).GridColumnStyles.Count - 1
            m_Col = _gri_Liste.TableStyles(0).GridColumnStyles(m_ColNo)
            m_Row = _dt_ChampRef.FindByFieldName(m_Col.MappingName)
            If Not m_Row Is Nothing Then
                grf_Liste.SetFilterText(m_ColNo, m_Row.FilterText)
            End If
        Next m_ColNo

    End Sub

    ''' <summary>
    ''' Handles the CellFormat event of every column made in Grille_Creer_TableStyle, passing the
    ''' event to the grid's SetRowBrushes.
    ''' </summary>
    Private Sub Grille_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        Me.gri_Liste.SetRowBrushes(CType(e, VSFormatCellEventArgs))
    End Sub

End Class
