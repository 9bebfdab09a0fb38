' Drives the list form's data grid: it assembles the SQL criteria from the 'Sélection', time-axis
' and advanced filter tabs, fills the grid's dataset, and then applies client-side row filtering,
' sorting and aggregates. Liste_Remplir_Dataset is the main path: it clears filters, appends each
' source of criteria in turn through the Switch_ methods, checks the expected row count, then
' fills _ds_Liste and sets _DatasetListeCharge. Grille_Filtrer_Liste works afterwards on
' _dv_Liste, the DataView over that dataset's first table, without querying again. Export and long
' grid processing report to a wait window that runs on its own thread. That window is reached
' through Invoke and an event handle, and the user can cancel from it. Handlers for the grid, the
' field pickers and the 'Sélection' text boxes mostly end by calling Formulaire_Demande_Recalcul,
' so the displayed list is marked for rebuilding rather than reloaded at once.
Option Strict Off
Option Explicit On

Imports ReflexClient.StorageArea
Imports System.Threading
Imports CalreVo.Kernel
Imports CalreVo.Controls

Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

#Region "Gestion de la Grille de Données"

    ''' <summary>
    ''' A column width change only flags the list for recalculation; nothing is reorganised here.
    ''' </summary>
    Private Sub Grille_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Formulaire_Demande_Recalcul()
    End Sub

    ''' <summary>
    ''' Opens the field picker just above the grid at the click's horizontal position, sharing the
    ''' form's field and group tables so the picker edits the same column definitions the grid uses.
    ''' </summary>
    Private Sub gri_ListeTache_ColumnHeaderRightClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Liste.ColumnHeaderRightClick
        With New frmPickerChamp
            .Location = gri_Liste.PointToScreen(New Point(e.X, gri_Liste.Top - 4))
            ._dt_Champ = _dt_ChampRef
            ._dt_Champ_Groupe = _dt_Groupe
            .Formulaire_Configurer()
            ' Only a confirmed picker changes anything: the columns are rearranged from the edited
            ' field table, then the list is flagged for rebuilding because newly chosen fields may
            ' need data that was not loaded.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                Grille_Reorganiser()
                Formulaire_Demande_Recalcul()

            End If

            ' The picker is created per click and disposed after ShowDialog, whatever the result.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same picker as the header right-click, but placed at the click point inside the grid's empty
    ''' area.
    ''' </summary>
    Private Sub gri_Liste_backgroundRightClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Liste.BackgroundRightClick
        With New frmPickerChamp
            .Location = gri_Liste.PointToScreen(New Point(e.X, e.Y))
            ._dt_Champ = _dt_ChampRef
            ._dt_Champ_Groupe = _dt_Groupe
            .Formulaire_Configurer()
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Unlike the header handler, reorganising is skipped until a dataset has been
                ' loaded, because a right-click on the empty background can come before any list
                ' exists.
                If _DatasetListeCharge Then

                    Grille_Reorganiser()
                    Formulaire_Demande_Recalcul()

                End If
            End If

            .Dispose()
        End With
    End Sub

    Private Sub gri_Liste_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Liste.DoubleClick
        Switch_DoubleClick_Grille()
    End Sub

    ''' <summary>
    ''' The grid filter bar changes only the client-side view; while the form is still loading, the
    ''' change is ignored so that setup does not run filtering early.
    ''' </summary>
    Private Sub grf_Liste_FilterChanged() Handles grf_Liste.FilterChanged

        If _FormulaireCharge Then

            Formulaire_Demande_Recalcul()
            Grille_Filtrer_Liste()

        End If

    End Sub

    ''' <summary>
    ''' Called by the grid during long operations. When a wait window is open, a stop request from
    ''' it cancels the grid's work through the ByRef event argument; otherwise the step text and
    ''' percentage are sent to it.
    ''' </summary>
    Private Sub gri_Liste_ProcessingStep(ByVal sender As Object, ByRef e As CalreVo.Controls.VSProcessingStepEventArgs) Handles gri_Liste.ProcessingStep

        If _frmAttente IsNot Nothing Then
            If _frmAttente.ArretDemande Then
                e.Cancel = True
            Else
                ' Invoke is needed because the wait window is owned by the thread started in
                ' Grille_Export_Excel, not by the form's UI thread.
                _frmAttente.Invoke(_frmAttente.Delegate_Attente_Progression, e.StepText, e.StepPourcent)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts over with an empty single-table dataset and a view bound to that table. The loaded
    ''' flag is reset so handlers such as the background right-click know no data is present yet.
    ''' </summary>
    Private Sub Grille_Creer_Dataset()

        _ds_Liste = New DataSet
        _ds_Liste.Tables.Add(New DataTable("dt_liste"))
        _dv_Liste = New DataView
        _dv_Liste.Table = _ds_Liste.Tables(0)
        _DatasetListeCharge = False

    End Sub

    ''' <summary>
    ''' Applies the filter bar's expression, the sort and the aggregates to the already loaded rows
    ''' through _dv_Liste. It does not go back to the database.
    ''' </summary>
    Private Sub Grille_Filtrer_Liste()

        Dim v_Filtre As String = ""
        Dim v_FiltreRelation As String = ""
        Dim v_FiltreEvenement As String = ""
        Dim v_Erreur As String = ""
        Dim v_Exit As Boolean = True

#If Not TestSansSSIS Then

        '+----------------------------------------------------------------------------+
        '| Positionner le Cursor Système en mode Hourglass (comme les sabliers
        '| d'antan) = cela signifie à l'utilisateur de patienter ...
        '+----------------------------------------------------------------------------+
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Selection is cleared first because row indexes change once the filter and sort are
        ' applied.
        gri_Liste.UnSelectAllRows()

        '+----------------------------------------------------------------------------+
        '| Construction du filtre
        '+----------------------------------------------------------------------------+
        If v_Exit Then
            ' When the filter bar reports a syntax error, the view shows every row and the later
            ' filtering step is skipped; sorting and aggregates still run.
            If grf_Liste.SyntaxError Then
                v_Exit = False
                _dv_Liste.RowFilter = ""
            Else
                ' The bar's expression is appended with AND to a filter that starts empty, so with
                ' a valid bar the row filter is just that expression.
                SqlTools.addAnd(v_Filtre, grf_Liste.Filter)
            End If
        End If

        '+----------------------------------------------------------------------------+
        '| Préparation du Dataview de la grille avec le filtre :
        '+----------------------------------------------------------------------------+
        If v_Exit Then
            ' The table is made case-insensitive so text comparisons in the row filter ignore
            ' case. If the DataView still rejects the expression, the filter is cleared and the
            ' user is warned rather than the method failing.
            Try
                _dv_Liste.Table.CaseSensitive = False
                _dv_Liste.RowFilter = v_Filtre
            Catch
                _dv_Liste.RowFilter = ""
                MsgBox(g_Local.GetText("_#0695", "La syntaxe d'une des expressions de filtrage est incorrecte."), MsgBoxStyle.Exclamation, Text)
            End Try
        End If

        '+----------------------------------------------------------------------------+
        '| Mise à jour du tri sur les colonnes
        '+----------------------------------------------------------------------------+
        _dv_Liste.Sort = Options_Construire_SQL_Sort()

        '+----------------------------------------------------------------------------+
        '| Recalcul des agrégats demandés
        '+----------------------------------------------------------------------------+
        Call grs_Liste.Calculate()

        '+----------------------------------------------------------------------------+
        '| Sélection de la première ligne dans la grille
        '+----------------------------------------------------------------------------+
        If _dv_Liste.Count > 1 Then
            ' With rows present the first one is selected. The count uses the "#,###" format, so
            ' 1500 rows shows as 1,500 with the current culture's group separator; a count of 1
            ' takes its own singular message.
            gri_Liste.Select(0)
            ss_Liste_Texte.Text = g_Local.GetText("_#0696", "%1 éléments trouvés", _dv_Liste.Count.ToString("#,###"))
        ElseIf _dv_Liste.Count = 1 Then
            gri_Liste.Select(0)
            ss_Liste_Texte.Text = g_Local.GetText("_#0697", "1 élément trouvé")
        Else
            ss_Liste_Texte.Text = g_Local.GetText("_#0271", "Aucun élément trouvé")
        End If

        '+----------------------------------------------------------------------------+
        '| Re-positionner le Cursor Système en mode Default
        '+----------------------------------------------------------------------------+
        Windows.Forms.Cursor.Current = Cursors.Default

#End If

    End Sub

    ''' <summary>
    ''' Exports the grid to the spreadsheet chosen in the user's settings, rebuilding the list first
    ''' when it is flagged as stale. A wait window with a stop button shows progress the whole time.
    ''' </summary>
    Private Sub Grille_Export_Excel()

#If Not TestSansSSIS Then

        Dim t1 As Thread
        Dim v_Message As String

        ' The same localised message is used for both spreadsheets; only the product name put into
        ' %1 differs.
        If _oBag.UserGlobalSettings.Tableur = eLogiciel.Excel Then
            v_Message = g_Local.GetText("_#0944", "Export %1 de la liste", "Excel")
        Else
            v_Message = g_Local.GetText("_#0944", "Export %1 de la liste", "OpenOffice")
        End If

        Dim v_Evt As Integer = 0

        ' An auto-reset event is created in slot 0 of the shared handle array; the wait-window
        ' thread started next receives the message as its argument.
        _EventHandle(v_Evt) = New EventWaitHandle(False, EventResetMode.AutoReset)
        t1 = New Thread(AddressOf Thread_Fenetre_Attente)
        ' Blocking here until the handle is signalled ensures _frmAttente exists before it is used
        ' through Invoke below.
        t1.Start(v_Message)

        ' Attendre le signal de la fenetre d'attente
        WaitHandle.WaitAny(_EventHandle)

        '======================================================================
        ' Mise à jour des données de la liste si nécessaire
        '======================================================================
        If _RecalculerListe Then

            ' The list is rebuilt only when it was flagged stale, so the export contains the
            ' current criteria. The progress is set to 2 before loading starts.
            _frmAttente.Invoke(_frmAttente.Delegate_Attente_Progression, g_Local.GetText("_#0693", "Construction de la liste"), 2)

            Call Grille_Charger(False)

            ' A stop requested during loading closes the wait window and abandons the export.
            If _frmAttente.ArretDemande Then
                _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)
                Return
            End If

        End If

        ' The export goes straight from the grid control, so it reflects the grid's current
        ' columns and view.
        If _oBag.UserGlobalSettings.Tableur = eLogiciel.Excel Then
            gri_Liste.ExportExcel()
        Else
            gri_Liste.ExportOpenOffice()
        End If

        ' Any exception raised while closing the wait window is discarded, so the export still
        ' counts as done.
        Try
            _frmAttente.Invoke(_frmAttente.Delegate_Attente_Fermer)
        Catch
        End Try

#End If

    End Sub

    ''' <summary>
    ''' Returns False when a criteria expression is invalid, when the user declines a large
    ''' extraction, or when the fill throws. In every case except the simulation path,
    ''' _DatasetListeCharge ends up True.
    ''' </summary>
    Public Function Liste_Remplir_Dataset(ByVal p_ChargerListeVide As Boolean, ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean

        '+-------------------------------------------------------------------------------------------+
        '| Prepare l'extraction des données en remplissant le dataset de la grille
        '|
        '| Paramètres :
        '|              p_ChargerListeVide (BOOL)
        '|                 --> Indique que le plan de formulaire pour commencer doit être vide
        '|              p_Demande_Requete (eDemandeRequeteSQL)
        '|                 --> Indique le type de requête attendu :
        '|                       - eDemandeRequeteSQL.Liste
        '|                       - eDemandeRequeteSQL.Relance
        '|                       - eDemandeRequeteSQL.Croisement
        '|
        '| Sortie :
        '|              page property _ds_Liste contenant les données de la grille
        '|
        '+-------------------------------------------------------------------------------------------+

        Dim v_Message As String
        ' Starts as True, so a list is loaded unless the row-count prompt or the fill turns it
        ' False.
        Dim v_Result As Boolean = True

#If Not TestSansSSIS Then

        '+----------------------------------------------------------------------------+
        '| Reinitialiser les filtres
        '+----------------------------------------------------------------------------+
        Me.Switch_Clear_Filter()

        '+----------------------------------------------------------------------------+
        '| Reinitialiser le status required par défaut
        '+----------------------------------------------------------------------------+
        _dt_ChampRef.ClearRequired()

        '+----------------------------------------------------------------------------+
        '| Si demandé, extraire une liste vide
        '|
        '+----------------------------------------------------------------------------+
        If p_ChargerListeVide Then
            ' The condition 1=2 is never true, so the query keeps its columns but returns no rows;
            ' the other criteria are still added.
            Me.Switch_Add_Filter(" 1=2 ")
        End If


        '+----------------------------------------------------------------------------+
        '| Construction du filtre de l'onglet 'Sélection'
        '+----------------------------------------------------------------------------+
        If Not Selection_Construire_SQL_Criteres() Then
            v_Message = g_Local.GetText("_#0698", "La syntaxe d'une des expressions dans les filtres de l'onglet 'Sélection' est incorrecte.")
            MsgBox(v_Message, MsgBoxStyle.Exclamation, Me.Text)
            Switch_Clear_Filter()
            _DatasetListeCharge = True
            Return False
        End If


        '+----------------------------------------------------------------------------+
        '| Construction du filtre dans l'axe temporel
        '+----------------------------------------------------------------------------+
        If _Contexte_AxeTemporel Then

            Me.Switch_Add_Filter(Selection_Construire_SQL_Periode())

        End If


        '+----------------------------------------------------------------------------+
        '| Construction du filtre dans cbo_Relation et cbo_Contacts pour les listes
        '+----------------------------------------------------------------------------+
        Select Case _Contexte_TableListe

            Case eSchemaTable.crmp_relation

                Call Filtres_Construire_SQL_TypeRelation()

            Case eSchemaTable.crmd_contact

                Call Filtres_Construire_SQL_TypeRelation()
                Call Filtres_Construire_SQL_Contacts()

            Case eSchemaTable.crmd_opport_info

                Call Filtres_Construire_SQL_Opportunites()

            Case eSchemaTable.crmd_action

                Call Filtres_Construire_SQL_Actions()

        End Select


        '+----------------------------------------------------------------------------+
        '| Construction des filtres simples propre à chaque page de listes
        '+----------------------------------------------------------------------------+
        Call Switch_Set_Filter_Options()


        '+----------------------------------------------------------------------------+
        '| Construction du filtre de l'onglet 'Avancé'
        '+----------------------------------------------------------------------------+
        If Not Filtres_Construire_SQL_Criteres_avances() Then
            v_Message = g_Local.GetText("_#0699", "La syntaxe d'une des expressions dans les filtres de l'onglet 'Critères avancés' est incorrecte.")
            MsgBox(v_Message, MsgBoxStyle.Exclamation, Me.Text)
            Switch_Clear_Filter()
            _DatasetListeCharge = True
            Return False
        End If
        ' The free-text advanced filter is appended after its lines starting with "#" are removed,
        ' so users can keep commented-out conditions in it.
        Switch_Add_Filter(StringTools.Retirer_Lignes_Commentaire(_FiltreAvance, "#"))


        '+----------------------------------------------------------------------------+
        '| Elaborer le filtre avancé (Jointures)(Tris)(Forced_Fields)(Required)
        '+----------------------------------------------------------------------------+
        Call Options_Require_SQL_Sort()


        '+-------------------------------------------------------------------------------------------+
        '| Si l'appel de cette fonction ne vient pas de la simulation de la requete elle-même,
        '| alors lancer la simulation et retourner ici ... Inception.
        '+-------------------------------------------------------------------------------------------+
        If p_Demande_Requete <> eDemandeRequeteSQL.Aucune Then

            ' For any request other than Aucune, the simulation's result is returned at once. The
            ' row count, the fill and the loaded flag below are not reached on this path.
            Return Switch_Simulation_Liste(p_Demande_Requete)

        End If

        '+----------------------------------------------------------------------------+
        '| Avertir l'utilisateur si le nombre de lignes sera trop important
        '| - Valeur par défaut = 2000 lignes
        '| - Customizable par la cellule VS_Parametres.p_Max_Rows_AvertissementListe
        '| - Customizable par le User via 'Options', 'Autres'
        '+----------------------------------------------------------------------------+

        '>>> Etablissement du nombre de lignes attendues (Count SQL)
        Dim v_nb_rows_max As Integer = Switch_Get_Liste_RowCount()

        ' The prompt appears only above the accepted threshold. Once the user confirms, the
        ' threshold becomes 110% of the count, so 3000 confirmed rows raises it to 3300 and a
        ' slightly larger rerun does not ask again.
        If v_nb_rows_max > _Max_Rows_Accepte Then

            v_Message = g_Local.GetText("_#0700", "%1 lignes seront extraites, continuer ?", v_nb_rows_max.ToString("#,###"))

            ' Cancel keeps v_Result False, which skips the fill; the method still sets the loaded
            ' flag and returns False.
            If MsgBox(v_Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, g_Local.GetText("_#0701", "Extraction des données")) = MsgBoxResult.Cancel Then
                v_Result = False
            Else
                _Max_Rows_Accepte = CInt(v_nb_rows_max * 1.1)
            End If

        End If


        '+----------------------------------------------------------------------------+
        '| Charger la liste et agencer les colonnes
        '+----------------------------------------------------------------------------+
        If v_Result Then

            ' A fill failure is shown to the user with the exception text and turns the result
            ' False, but the dataset changes are still accepted.
            Try
                Switch_Fill_Liste()
            Catch ex As Exception
                MsgBox(g_Local.GetText("_#0833", "Echec de la lecture des données : ") & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
                v_Result = False
            End Try

            '+----------------------------------------------------------------------------+
            '| Fin des modifications dans DsGrille.dtListe
            '+----------------------------------------------------------------------------+
            _ds_Liste.AcceptChanges()

        End If

        ' Set on every path that reaches the end, including a cancelled or failed fill.
        _DatasetListeCharge = True

#End If

        Return v_Result

    End Function

    ''' <summary>
    ''' Opens the value picker for a 'Sélection' box, first checking that any parent field it
    ''' depends on holds exactly one value. That value then limits the picker's choices through a
    ''' compound key.
    ''' </summary>
    Private Sub Selection_Ouvrir_Picker(ByVal p_Index As Integer)

        Dim v_Code As String = ""
        Dim v_Libelle_Parent As String = ""
        Dim v_Code_Parent As String = ""
        Dim v_Compound_Key As String = ""
        Dim v_Message As String = ""
        Dim v_Parent_Trouve As Boolean = False
        Dim v_TableJointure As String = ""
        Dim v_Champ_Ref_Persistant As dtListeChampRow
        Dim v_ChampRef As dtListeChampRow


        '+----------------------------------------------------------------------------+
        '| Récupérer les propriétés de mise en page du champ de filtre
        '+----------------------------------------------------------------------------+
        v_ChampRef = _dt_ChampRef.FindByFieldName(_tab_FieldName_Select(p_Index))

        ' Il peut exister des colonnes non visibles
        If v_ChampRef Is Nothing Then
            ' A field name with no entry in the field table gets no picker.
            Return
        End If

        ' Boolean fields use the fixed "boolean" lookup instead of a join table, so they always
        ' have a picker even without a JoinTable.
        If v_ChampRef.id_Style = eSchemaStyleChampListe.Booleen Then
            v_TableJointure = "boolean"
        Else
            v_TableJointure = v_ChampRef.JoinTable
        End If

        '+----------------------------------------------------------------------------+
        '| Gestion e l'ouverture du picker :
        '|  - Cas de la table liée (code vers ID)
        '+----------------------------------------------------------------------------+
        If String.IsNullOrEmpty(v_TableJointure) Then
            ' Without a lookup table there is nothing to pick from, so no picker opens.
            Exit Sub
        End If

        '+----------------------------------------------------------------------------+
        '| Rechercher la données de CodParent dans les autres filtres de la même page
        '+----------------------------------------------------------------------------+
        If Not String.IsNullOrEmpty(v_ChampRef.CodParent) Then

            ' The parent's long name is used in messages when it is defined; otherwise the raw
            ' parent field name is shown.
            v_Champ_Ref_Persistant = _dt_ChampRef.FindByFieldName(v_ChampRef.CodParent)
            If v_Champ_Ref_Persistant IsNot Nothing Then
                v_Libelle_Parent = v_Champ_Ref_Persistant.LongName
            Else
                v_Libelle_Parent = v_ChampRef.CodParent
            End If

            Dim v_i As Integer
            ' Only the first 'Sélection' box bound to the parent field is checked; the loop exits
            ' once it is found.
            For v_i = 0 To _tab_FieldName_Select.GetUpperBound(0)

                If _tab_FieldName_Select(v_i) = v_ChampRef.CodParent Then

                    If String.IsNullOrEmpty(_tab_txt_Select(v_i).BoxText) Then
                        ' Le champ parent n'est pas renseigné
                        v_Message = g_Local.GetText("_#0702", "'%1' doit être renseigné.", v_Libelle_Parent)
                        MsgBox(v_Message, MsgBoxStyle.Critical, Me.Text)
                        Exit Sub
                    End If

                    ' A parent holding several values or a range cannot give a single key, so the
                    ' picker is refused.
                    If Not _tab_txt_Select(v_i).ContainsOneValue Then
                        ' Le champ parent ne contient pas qu'une seule valeur
                        v_Message = g_Local.GetText("_#0647", "'%1' doit être une valeur unique.", v_Libelle_Parent)
                        MsgBox(v_Message, MsgBoxStyle.Critical, Me.Text)
                        Exit Sub
                    End If

                    ' Builds JoinParent=value, with the value made into a SQL string literal by
                    ' PrepareString, so the picker lists only children of that parent.
                    v_Compound_Key = v_ChampRef.JoinParent & "=" & SqlTools.PrepareString(_tab_txt_Select(v_i).BoxText)
                    v_Parent_Trouve = True
                    Exit For

                End If

            Next


            ' Le champ parent n'est pas listé dans cette page
            If Not v_Parent_Trouve Then
                ' Reaching here means no 'Sélection' box is bound to the parent field at all.
                v_Message = g_Local.GetText("_#0703", "'%1' doit être sélectionné dans un des filtres.", v_Libelle_Parent)
                MsgBox(v_Message, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

        End If


        '+----------------------------------------------------------------------------+
        '| Agencer le critère de sélection
        '+----------------------------------------------------------------------------+
        Filtres_Ouvrir_Picker_Generique(_tab_txt_Select(p_Index), v_ChampRef, v_Compound_Key)

    End Sub

    ''' <summary>
    ''' Sets up one 'Sélection' box from its field definition: type, cast, label, read-only state
    ''' and which of its two buttons show. Unused or unknown fields are hidden.
    ''' </summary>
    Private Sub Selection_Agencer_Critere(ByVal p_Index As Integer)

        '+----------------------------------------------------------------------------+
        '| Si le critère de sélection n'est pas utilisé, ne pas l'afficher.
        '+----------------------------------------------------------------------------+
        If String.IsNullOrEmpty(_tab_FieldName_Select(p_Index)) Then
            ' An empty field name marks an unused slot.
            _tab_txt_Select(p_Index).Visible = False
            Exit Sub
        End If

        '+----------------------------------------------------------------------------+
        '| Récupérer les propriétés de mise en page du champ de sélection
        '+----------------------------------------------------------------------------+
        Dim v_ChampRef As dtListeChampRow = _dt_ChampRef.FindByFieldName(_tab_FieldName_Select(p_Index))

        ' Il peut exister des colonnes non visibles
        If v_ChampRef Is Nothing Then
            _tab_txt_Select(p_Index).Visible = False
            Exit Sub
        End If

        '+----------------------------------------------------------------------------+
        '| Mettre à jour le VSFilterTextBox avec les propriétés retrouvées
        '+----------------------------------------------------------------------------+
        With _tab_txt_Select(p_Index)

            ' The box's filter column type comes from the field's style, which fixes how typed
            ' text is read as a criterion.
            .Visible = True

            '+----------------------------------------------------------------------------+
            '| Convertir l'IDType du DTLIste en ColumnType
            '+----------------------------------------------------------------------------+
            .ColumnType = _Win_Liste.Convert_IdStyle_to_FilterColumnType(v_ChampRef.id_Style)

            '+----------------------------------------------------------------------------+
            '| Récupérer directement la propriété ColumnCast
            '+----------------------------------------------------------------------------+
            .ColumnCast = v_ChampRef.ColumnCast

            '+----------------------------------------------------------------------------+
            '| Renseigner le texte associé
            '+----------------------------------------------------------------------------+
            .LabelText = v_ChampRef.LongName

            ' When the form is opened from a company record, its company field is made read-only
            ' and its width is reduced by 40.
            If _tab_FieldName_Select(p_Index) = "id_societe" OrElse _tab_FieldName_Select(p_Index) = "cod_societe" Then
                If _Contexte_AppelDepuisFicheSociete Then
                    .Width = .Width - 40
                    .ReadOnly = True
                End If
            End If

            '+-------------------------------------------------------------------------------------------+
            '| Gestion du bouton picker
            '+-------------------------------------------------------------------------------------------+
            If .ReadOnly Then
                .RbtnVisible = False
                .Rbtn2Visible = False
                Exit Sub
            End If

            ' A picker button appears for link and title styles and for booleans; code styles get
            ' one only when a join table gives values to pick from; all other styles have none.
            Select Case v_ChampRef.id_Style

                Case _
                  eSchemaStyleChampListe.Compte_lien, _
                  eSchemaStyleChampListe.Compte_title, _
                  eSchemaStyleChampListe.Booleen

                    .RbtnVisible = True

                Case _
                  eSchemaStyleChampListe.Code_Texte, _
                  eSchemaStyleChampListe.Code_Entier

                    .RbtnVisible = Not String.IsNullOrEmpty(v_ChampRef.JoinTable)

                Case Else
                    .RbtnVisible = False
            End Select

            ' The second button is always shown but enabled only when the box has text.
            .Rbtn2Visible = True
            .Rbtn2Enabled = Not String.IsNullOrEmpty(_tab_txt_Select(p_Index).Text)

        End With

    End Sub

    ''' <summary>
    ''' Refreshes the second button of every 'Sélection' box after edits. Unlike
    ''' Selection_Agencer_Critere, it also keeps the button disabled on read-only boxes even when
    ''' they hold text.
    ''' </summary>
    Private Sub Selection_Agencer_Btn_Raz()

        Dim v_i As Integer

        ' Pour tous les filtres de Sélection
        For v_i = 0 To _tab_txt_Select.GetUpperBound(0)

            With _tab_txt_Select(v_i)

                ' If that filter contains smthg and is writable
                .Rbtn2Enabled = Not String.IsNullOrEmpty(_tab_txt_Select(v_i).Text) AndAlso Not _tab_txt_Select(v_i).ReadOnly

            End With

        Next

    End Sub

    ''' <summary>
    ''' Fills the company criterion from the form's context. When the context id is -1, the code is
    ''' written into every box bound to cod_societe; otherwise the id is written into every box
    ''' bound to id_societe.
    ''' </summary>
    Private Sub Selection_Forcer_Code_Societe()

        Dim v_i As Integer

        If _Contexte_IdSociete = -1 Then

            For v_i = 0 To _tab_FieldName_Select.GetUpperBound(0)

                If _tab_FieldName_Select(v_i) = "cod_societe" Then

                    _tab_txt_Select(v_i).BoxText = _Contexte_CodeSociete

                End If

            Next

        Else

            For v_i = 0 To _tab_FieldName_Select.GetUpperBound(0)

                If _tab_FieldName_Select(v_i) = "id_societe" Then

                    _tab_txt_Select(v_i).BoxText = _Contexte_IdSociete.ToString()

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Keeps the time-axis controls consistent: it ensures one mode is selected, enables only that
    ''' mode's inputs, and words the 'include current period' box after the chosen period.
    ''' </summary>
    Private Sub Selection_Agencer_Picker_AxeTemporel()

        Dim v_Label_Periode As String
        Dim v_Message As String

        ' With no radio button checked, 'Tout' is selected so the time-axis mode is never
        ' undefined.
        If rad_AxeTemporel_Tout.Checked = False _
        AndAlso rad_AxeTemporel_cbo.Checked = False _
        AndAlso rad_AxeTemporel_Plage.Checked = False Then

            rad_AxeTemporel_Tout.Checked = True

        End If

        If rad_AxeTemporel_cbo.Checked Then

            upd_AxeTemporel_NbPeriodes.Enabled = True
            cbo_AxeTemporel_Periode.Enabled = True

            ' With zero periods, the range built in Selection_Construire_SQL_Periode would start
            ' on the first day of the current period and end the day before, which is empty. So
            ' the current period is forced in and the checkbox locked.
            If upd_AxeTemporel_NbPeriodes.Value = 0 Then

                chk_AxeTemporel_PeriodeEnCours.Enabled = False
                chk_AxeTemporel_PeriodeEnCours.Checked = True

            Else
                chk_AxeTemporel_PeriodeEnCours.Enabled = True
            End If

        Else

            ' Outside the period mode, the checkbox is cleared as well as disabled.
            upd_AxeTemporel_NbPeriodes.Enabled = False
            cbo_AxeTemporel_Periode.Enabled = False
            chk_AxeTemporel_PeriodeEnCours.Enabled = False
            chk_AxeTemporel_PeriodeEnCours.Checked = False

        End If

        dat_AxeTemporel_du.Enabled = rad_AxeTemporel_Plage.Checked
        dat_AxeTemporel_au.Enabled = rad_AxeTemporel_Plage.Checked

        ' Indexes 0 to 3 stand for year, quarter, month and week; any other index, including -1
        ' when nothing is selected, is treated as day. Selection_Construire_SQL_Periode uses the
        ' same mapping.
        Select Case cbo_AxeTemporel_Periode.SelectedIndex
            Case 0

                v_Label_Periode = g_Local.GetText("_#0840", "l'Année")

            Case 1

                v_Label_Periode = g_Local.GetText("_#0841", "le Trimestre")

            Case 2

                v_Label_Periode = g_Local.GetText("_#0842", "le Mois")

            Case 3

                v_Label_Periode = g_Local.GetText("_#0843", "la Semaine")

            Case Else

                v_Label_Periode = g_Local.GetText("_#0844", "le Jour")

        End Select

        v_Message = g_Local.GetText("_#0845", "Et intégrer %1 en cours", v_Label_Periode)

        chk_AxeTemporel_PeriodeEnCours.Text = v_Message

    End Sub

    ''' <summary>
    ''' Builds SQL criteria for every 'Sélection' box that has both a field and text, skipping
    ''' fields missing from the field table. It returns False if any box's expression failed.
    ''' </summary>
    Private Function Selection_Construire_SQL_Criteres() As Boolean

        Dim v_Result As Boolean = True
        Dim v_ChampReference As dtListeChampRow

        '+----------------------------------------------------------------------------+
        '| Construction du filtre dans l'onglet Sélection
        '+----------------------------------------------------------------------------+
        For v_i As Integer = 0 To _tab_FieldName_Select.GetUpperBound(0)

            If Not String.IsNullOrEmpty(_tab_FieldName_Select(v_i)) AndAlso _
               Not String.IsNullOrEmpty(_tab_txt_Select(v_i).BoxText) Then

                ' Un filtre est défini sur ce champ,
                ' élaborer la clause SQL correspondante
                v_ChampReference = _dt_ChampRef.FindByFieldName(_tab_FieldName_Select(v_i))

                If v_ChampReference IsNot Nothing Then

                    ' The call is placed before AndAlso so it runs for every box even after an
                    ' earlier failure; only the combined result records that a failure happened.
                    v_Result = Filtres_Construire_SQL_TextBox(_tab_txt_Select(v_i), v_ChampReference) AndAlso v_Result

                End If

            End If

        Next

        Return v_Result

    End Function

    ''' <summary>
    ''' Works out the time-axis date range and passes it to the list through
    ''' Switch_Set_Filter_Dates. The date column is the one chosen in cbo_AxeTemporel.
    ''' </summary>
    Private Function Selection_Construire_SQL_Periode() As String

        Dim v_Date_Tab_du As Date
        Dim v_Date_Tab_au As Date
        Dim v_Result As String = ""

        '+----------------------------------------------------------------------------+
        '| Réinitialiser les filtres avec bornes de dates
        '+----------------------------------------------------------------------------+
        Switch_Set_Filter_Dates("", System.DateTime.MinValue, System.DateTime.MaxValue)

        '+----------------------------------------------------------------------------+
        '| Construction du filtre dans l'axe temporel
        '+----------------------------------------------------------------------------+
        If rad_AxeTemporel_cbo.Checked Then

            ' The start is the first day of the current period moved back by the chosen number of
            ' periods. With month and 3 periods, it is the first day of the month three months
            ' before the current one; quarters move back 3 months each and weeks 7 days each.
            Select Case cbo_AxeTemporel_Periode.SelectedIndex

                Case 0

                    v_Date_Tab_du = DateTimeTools.GetFirstDayOfYear(Today)
                    v_Date_Tab_du = v_Date_Tab_du.AddYears(CInt(-1 * upd_AxeTemporel_NbPeriodes.Value))

                Case 1

                    v_Date_Tab_du = DateTimeTools.GetFirstDayOfQuarter(Today)
                    v_Date_Tab_du = v_Date_Tab_du.AddMonths(CInt(-1 * upd_AxeTemporel_NbPeriodes.Value * 3))

                Case 2

                    v_Date_Tab_du = DateTimeTools.GetFirstDayOfMonth(Today)
                    v_Date_Tab_du = v_Date_Tab_du.AddMonths(-1 * CInt(upd_AxeTemporel_NbPeriodes.Value))

                Case 3

                    v_Date_Tab_du = DateTimeTools.GetFirstDayOfWeek(Today)
                    v_Date_Tab_du = v_Date_Tab_du.AddDays(CDbl(-1 * upd_AxeTemporel_NbPeriodes.Value * 7))

                Case Else

                    v_Date_Tab_du = Today.AddDays(CDbl(-1 * upd_AxeTemporel_NbPeriodes.Value))

            End Select

            ' When the current period is included, the range is left open at the end with
            ' DateTime.MaxValue.
            If chk_AxeTemporel_PeriodeEnCours.Checked Then

                v_Date_Tab_au = System.DateTime.MaxValue

            Else

                Select Case cbo_AxeTemporel_Periode.SelectedIndex

                    Case 0

                        v_Date_Tab_au = DateTimeTools.GetFirstDayOfYear(Today)

                    Case 1

                        v_Date_Tab_au = DateTimeTools.GetFirstDayOfQuarter(Today)

                    Case 2

                        v_Date_Tab_au = DateTimeTools.GetFirstDayOfMonth(Today)

                    Case 3

                        v_Date_Tab_au = DateTimeTools.GetFirstDayOfWeek(Today)

                    Case Else

                        v_Date_Tab_au = Today

                End Select

                ' Otherwise the end is the day before the current period starts. With month, that
                ' is the last day of the previous month, so the current period is left out.
                v_Date_Tab_au = v_Date_Tab_au.AddDays(-1)

            End If

            Switch_Set_Filter_Dates(cbo_AxeTemporel.SelectedValueMember, v_Date_Tab_du, v_Date_Tab_au)

        ElseIf rad_AxeTemporel_Plage.Checked Then

            ' In range mode, a missing bound is replaced by MinValue or MaxValue. When both dates
            ' are empty, the reset bounds from the start of the method stay in place.
            If Not dat_AxeTemporel_du.IsNullDate Then

                If Not dat_AxeTemporel_au.IsNullDate Then

                    Switch_Set_Filter_Dates(cbo_AxeTemporel.SelectedValueMember, dat_AxeTemporel_du.BoxDate, dat_AxeTemporel_au.BoxDate)

                Else

                    Switch_Set_Filter_Dates(cbo_AxeTemporel.SelectedValueMember, dat_AxeTemporel_du.BoxDate, DateTime.MaxValue)

                End If

            ElseIf Not dat_AxeTemporel_au.IsNullDate Then

                Switch_Set_Filter_Dates(cbo_AxeTemporel.SelectedValueMember, DateTime.MinValue, dat_AxeTemporel_au.BoxDate)

            End If

        End If

        Return v_Result

    End Function

    ''' <summary>
    ''' Opens the tree picker to choose which field an advanced-filter box filters on. Choosing "?"
    ''' clears the box; any other code refills it. The layout is then refreshed and the list flagged
    ''' for rebuilding, even when the picker is cancelled.
    ''' </summary>
    Private Sub Filtres_Ouvrir_Picker_Champ(ByVal p_Index As Integer)

        Dim v_Picker As New frmPickerTreeView
        Dim v_Rectangle As Rectangle

        If Not _FormulaireCharge Then
            Exit Sub
        End If

        ' Validating first commits any pending edit in the box before its field may be replaced.
        _tab_txt_Filtre(p_Index).Validate()

        With v_Picker

            ._Contexte = 1
            ._dt_Champ = _dt_ChampRef
            ._dt_Champ_Groupe = _dt_Groupe

            '>>> Calculer avant le Agencer() puisque dépendant de la présence du bouton
            v_Rectangle = _tab_txt_Filtre(p_Index).RectangleToScreen(_tab_txt_Filtre(p_Index).ClientRectangle)
            ' Moves the picker right by the width of the box's label part, so it opens aligned
            ' with the input part of the box.
            v_Rectangle.X = v_Rectangle.X + (_tab_txt_Filtre(p_Index).Width - _tab_txt_Filtre(p_Index).BoxWidth)

            .Location = v_Rectangle.Location
            .Formulaire_Configurer()

            If v_Picker.ShowDialog() = Windows.Forms.DialogResult.OK Then

                If ._Code_Choisi = "?" Then

                    ' The "?" choice clears field, value and tag, then moves focus to the next
                    ' control.
                    Filtres_RAZ_Champ(_tab_txt_Filtre(p_Index))
                    Me.Select(True, True)

                Else
                    Filtres_Remplir_TextBox(p_Index, ._Code_Choisi, "")
                    _tab_txt_Filtre(p_Index).Select()
                End If

            End If

            .Dispose()

        End With

        Formulaire_Agencer()
        Formulaire_Demande_Recalcul()

    End Sub

    ''' <summary>
    ''' Clears both the field binding and the value of a filter box and shows both of its buttons
    ''' again, so it can be bound to another field.
    ''' </summary>
    Private Sub Filtres_RAZ_Champ(ByVal p_TextBox As VSFilterTextBox)

        p_TextBox.LabelText = ""
        p_TextBox.BoxText = ""
        p_TextBox.Tag = ""

        p_TextBox.LbtnVisible = True
        p_TextBox.RbtnVisible = True

        Formulaire_Agencer()
        Formulaire_Demande_Recalcul()

    End Sub

    ''' <summary>
    ''' Clears only the value; the field binding and the button state stay as they were.
    ''' </summary>
    Private Sub Filtres_RAZ_Valeur(ByVal p_TextBox As VSFilterTextBox)

        p_TextBox.BoxText = ""

        Formulaire_Agencer()
        Formulaire_Demande_Recalcul()

    End Sub

    ''' <summary>
    ''' Shorter form of Filtres_Remplir_Slot for callers that need only the success flag; the text
    ''' result returned through the longer form is discarded.
    ''' </summary>
    Private Function Filtres_Remplir_Slot(ByVal p_FieldName As String, ByVal p_New_Filter As String) As Boolean

        Dim v_Result_dontCare As String = ""
        Return Filtres_Remplir_Slot(p_FieldName, v_Result_dontCare, p_New_Filter)

    End Function

#End Region

End Class
