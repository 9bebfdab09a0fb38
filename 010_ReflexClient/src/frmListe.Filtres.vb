' Fills the list form's filter slots and turns them into SQL conditions. A value for a field is
' placed into one of the _tab_txt_Filtre boxes, each tagged with its field name and configured
' from the field description table _dt_ChampRef. The date, boolean and code pickers write back
' into that box and then ask the form to recalculate. When the query is built, every tagged,
' non-empty slot gets its table alias and column set according to the CRM or cube context
' (_Contexte_Cube), is parsed into a filter and is handed to Switch_Add_Filter. The relation-type,
' contact and opportunity checkboxes add their own clauses through the same call.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsListeConfig
Imports ReflexClient.RemotingArea.dsListe
Imports ReflexClient.Common
#End Region

Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

#Region "Déclarations des variables"
    ''' <summary>
    ''' Table the list is built on; only crmd_contact changes anything here, adding the "without
    ''' company" condition in Filtres_Construire_SQL_TypeRelation.
    ''' </summary>
    Public _Contexte_TableListe As eSchemaTable
    ''' <summary>
    ''' Cube kind; only eTypeCube.Devis enables the cod_naf and lib_naf column mappings in
    ''' Filtres_Construire_SQL_Colonne_CUBE.
    ''' </summary>
    Public _Contexte_TypeCube As eTypeCube
    ''' <summary>
    ''' True selects the cube column mapping and the cub/t8/t33s aliases; False selects the CRM
    ''' mapping and the op/opv aliases.
    ''' </summary>
    Public _Contexte_Cube As Boolean
    Private _Win_Liste As claWinListe
    ''' <summary>
    ''' Field descriptions keyed by field name, read with Rows.Find and FindByFieldName; they supply
    ''' style, cast, label, join table, parent and alias for each filter slot.
    ''' </summary>
    Private _dt_ChampRef As dtListeChampDataTable
    ''' <summary>
    ''' Main table alias, given to a filter column that has no alias of its own in the cases chosen
    ''' by the CRM and cube mappings.
    ''' </summary>
    Private _Alias_Table As String

    ''' <summary>
    ''' Filtres_Ouvrir_Picker_Generique returns at once while this is False, so no code picker opens
    ''' and no recalculation is requested.
    ''' </summary>
    Private _FormulaireCharge As Boolean

#End Region

#Region "Contrôles"
#End Region

#Region "Description des filtres"

    ''' <summary>
    ''' Places a value for a field in three passes. First, a slot already tagged with the field has
    ''' only its value replaced, and the old text goes back through p_Old_Filter. Next, the first
    ''' untagged slot is fully configured. Last, scanning slots 9 down to 0, the first one with
    ''' empty text is reconfigured. Example: slot 3 tagged cod_x holds "A1"; calling with cod_x and
    ''' "B2" leaves slot 3 showing "B2" and p_Old_Filter = "A1". Returns False only when no slot can
    ''' be used.
    ''' </summary>
    Private Function Filtres_Remplir_Slot(ByVal p_FieldName As String, ByRef p_Old_Filter As String, ByRef p_New_Filter As String) As Boolean

        Dim _tbDone As Boolean

        _tbDone = False
        ' Cleared first so a caller sees an empty old value whenever the field was not already in
        ' a slot.
        p_Old_Filter = ""

        ' An empty field name counts as success without touching any slot.
        If String.IsNullOrEmpty(p_FieldName) Then Return True

        ' On remplace le filtre existant 'ex: commercial de la section (admin)'
        For v_IndexFiltre As Integer = 0 To _ctMaxFiltre
            If Not String.IsNullOrEmpty(_tab_txt_Filtre(v_IndexFiltre).Tag) Then
                If _tab_txt_Filtre(v_IndexFiltre).Tag = p_FieldName Then
                    p_Old_Filter = _tab_txt_Filtre(v_IndexFiltre).BoxText
                    ' Only the displayed value changes here; the slot keeps its column type, label
                    ' and buttons.
                    Filtres_Remplir_FilterTextBox_Valeur(v_IndexFiltre, p_New_Filter)
                    _tbDone = True
                    Exit For
                End If
            End If
        Next

        ' Recherche d'un poste sans filtre
        If _tbDone = False Then
            For v_IndexFiltre As Integer = 0 To _ctMaxFiltre
                If String.IsNullOrEmpty(_tab_txt_Filtre(v_IndexFiltre).Tag) Then
                    ' The pass counts as done even if Filtres_Remplir_TextBox finds no description
                    ' for the field; in that case the slot stays untagged and free.
                    Filtres_Remplir_TextBox(v_IndexFiltre, p_FieldName, p_New_Filter)
                    _tbDone = True
                    Exit For
                End If
            Next
        End If

        ' Recherche d'un emplacement vide sur le dernier poste : commercial du contexte (perso)
        If _tbDone = False Then
            For v_IndexFiltre As Integer = 9 To 0 Step -1
                ' Takes over a tagged slot whose text is empty, so its previous field tag is
                ' replaced by p_FieldName.
                If String.IsNullOrEmpty(_tab_txt_Filtre(v_IndexFiltre).BoxText) Then
                    Filtres_Remplir_TextBox(v_IndexFiltre, p_FieldName, p_New_Filter)
                    _tbDone = True
                    Exit For
                End If
            Next
        End If

        ' Plus de place
        Return _tbDone

    End Function

    ''' <summary>
    ''' Le poste est disponible, on le configure
    ''' </summary>
    ''' <param name="p_Index"></param>
    ''' <param name="p_FieldName"></param>
    ''' <param name="p_New_Filter"></param>
    ''' <remarks></remarks>
    Private Sub Filtres_Remplir_TextBox(ByVal p_Index As Integer, ByVal p_FieldName As String, ByVal p_New_Filter As String)

        Dim v_dbDescFormatFields As dtListeChampRow
        Dim _Msg, _Msg_Titre As String

        ' Rows.Find looks up the primary key; Nothing means the field is unknown on this
        ' workstation.
        v_dbDescFormatFields = _dt_ChampRef.Rows.Find(p_FieldName)

        If Not v_dbDescFormatFields Is Nothing Then
            With _tab_txt_Filtre(p_Index)
                .Tag = p_FieldName
                ' The box is reset to neutral values first so nothing carries over from a field
                ' that used this slot before; ColumnType is then set for real below.
                .ColumnType = eFilterTextBoxColumnType.Other
                .LabelText = ""
                .BoxText = ""
                .SQLDateFormat = ""
                .LbtnVisible = True
                .RbtnVisible = False

                ' The column type chosen from the field style drives how
                ' Filtres_Remplir_FilterTextBox_Valeur shows the value and how the box parses it
                ' later.
                .ColumnType = _Win_Liste.Convert_IdStyle_to_FilterColumnType(v_dbDescFormatFields.id_Style)
                .ColumnCast = v_dbDescFormatFields.ColumnCast

                .LabelText = v_dbDescFormatFields.LongName

                ' Le picker se présente sous la forme d'un bouton s'il a un alias de table
                Select Case v_dbDescFormatFields.id_Style
                    ' The right-hand picker button is shown only for calendar, date-time and
                    ' boolean styles, or for text styles that have a join table; every other style
                    ' keeps it hidden.
                    Case eSchemaStyleChampListe.seChampListe_Calend, _
                         eSchemaStyleChampListe.seChampListe_DateHeure, _
                         eSchemaStyleChampListe.Booleen
                        .RbtnVisible = True
                    Case eSchemaStyleChampListe.seChampListe_Texte, _
                         eSchemaStyleChampListe.seChampListe_Texte
                        .RbtnVisible = Not String.IsNullOrEmpty(v_dbDescFormatFields.JoinTable)
                End Select

                ' The value is applied after ColumnType is set, so the date and boolean
                ' conversions use the new type.
                Filtres_Remplir_FilterTextBox_Valeur(p_Index, p_New_Filter)

            End With
        ElseIf p_New_Filter.Length > 0 Then
            'Afficher une erreur uniquement si un criteria est renseigné
            _Msg_Titre = g_Local.GetText("_#0942", "Ouverture d'une liste")
            _Msg = g_Local.GetText("_#0945", "La donnée '%1'%/n'est pas définie sur votre poste.%/Un filtre de sélection sur cette donnée a été ignoré.", _
                                       Switch_Get_Libelle_Champ(p_FieldName))
            ' After this message the slot is left untagged, so a later call can still use it.
            MsgBox(_Msg, MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, _Msg_Titre)
        End If

    End Sub

    ''' <summary>
    ''' Converts a stored filter value to the text shown for the slot's column type. Dates lose
    ''' every "#", so "#x#" shows as "x". Booleans map "0" to the NON text and "1" to the OUI text.
    ''' Any other value, such as " ", is shown unchanged.
    ''' </summary>
    Private Sub Filtres_Remplir_FilterTextBox_Valeur(ByVal p_Index As Integer, ByVal p_New_Filter As String)

        With _tab_txt_Filtre(p_Index)

            If .ColumnType = eFilterTextBoxColumnType.DateOnly Then
                ' Si c'est une date, on vire les "#"
                .BoxText = p_New_Filter.Replace("#", "")
            ElseIf .ColumnType = eFilterTextBoxColumnType.Boolean Then
                If p_New_Filter = "0" Then
                    .BoxText = g_Local.GetText("_#0946", "NON")
                ElseIf p_New_Filter = "1" Then
                    .BoxText = g_Local.GetText("_#0819", "OUI")
                Else
                    .BoxText = p_New_Filter
                End If
            Else
                .BoxText = p_New_Filter
            End If

        End With

    End Sub

    ''' <summary>
    ''' Opens the picker that matches the slot's field style. Calendar and date-time fields go to
    ''' the date picker. Text and boolean fields go to the generic code picker, with an optional
    ''' where string. Nothing happens for an untagged slot, an unknown field or any other style.
    ''' </summary>
    Private Sub Filtres_Ouvrir_Picker_Valeur(ByVal p_IndexFiltre As Integer)

        Dim v_filtre_northwind As String = ""
        Dim v_filtre_picker As String = ""
        Dim v_FieldName As String
        Dim _Msg As String
        Dim _Msg_Titre As String

        If String.IsNullOrEmpty(_tab_txt_Filtre(p_IndexFiltre).Tag) Then Exit Sub

        Dim v_ChampRef As dtListeChampRow
        v_ChampRef = _dt_ChampRef.FindByFieldName(_tab_txt_Filtre(p_IndexFiltre).Tag.ToString)

        If v_ChampRef Is Nothing Then Exit Sub

        Dim v_TableName As String
        Dim v_TableJointe As Boolean = False
        ' Boolean fields get the name "boolean" so they pass the empty-table check below even
        ' without a join table.
        If v_ChampRef.id_Style = eSchemaStyleChampListe.Booleen Then
            v_TableName = "boolean"
        Else
            v_TableName = v_ChampRef.JoinTable
        End If

        Select Case v_ChampRef.id_Style

            Case eSchemaStyleChampListe.seChampListe_Calend, eSchemaStyleChampListe.seChampListe_DateHeure

                Filtres_Ouvrir_Picker_Date(p_IndexFiltre)

            Case eSchemaStyleChampListe.seChampListe_Texte, eSchemaStyleChampListe.seChampListe_Texte, eSchemaStyleChampListe.Booleen

                ' A text field without a join table has no code list, so no picker opens.
                If String.IsNullOrEmpty(v_TableName) Then
                    Exit Sub
                ElseIf v_TableName = "crmk_generique" Then
                    ' For the generic table, the rows are narrowed to the field's typ_generique
                    ' value.
                    v_filtre_northwind = "typ_generique='" + v_ChampRef.Typ_Generique + "'"

                Else
                    ' update wherestring if parent is crmv_pays or crmk_typlien
                    If Not String.IsNullOrEmpty(v_ChampRef.CodParent) Then
                        Dim v_ChampParent As dtListeChampRow
                        ' A dependent field needs its parent in a filter slot with exactly one
                        ' value. The parent's long name is used in messages when the parent is
                        ' described; otherwise its raw code is used.
                        v_ChampParent = _dt_ChampRef.FindByFieldName(v_ChampRef.CodParent)
                        If Not v_ChampParent Is Nothing Then
                            v_FieldName = v_ChampParent.LongName
                        Else
                            v_FieldName = v_ChampRef.CodParent
                        End If

                        For i As Integer = 0 To _ctMaxFiltre

                            If Not String.IsNullOrEmpty(_tab_txt_Filtre(i).Tag) _
                            AndAlso _tab_txt_Filtre(i).Tag.ToString = v_ChampRef.CodParent Then

                                ' Each of the three parent checks shows a critical message and
                                ' returns without opening any picker.
                                If String.IsNullOrEmpty(_tab_txt_Filtre(i).BoxText) Then
                                    _Msg = g_Local.GetText("_#0702", "'%1' doit être renseigné.", v_FieldName)
                                    _Msg_Titre = Me.Text
                                    MsgBox(_Msg, MsgBoxStyle.Critical, _Msg_Titre)
                                    Exit Sub
                                End If

                                If _tab_txt_Filtre(i).ContainsOneValue = False Then
                                    _Msg = g_Local.GetText("_#0647", "'%1' doit être une valeur unique.", v_FieldName)
                                    _Msg_Titre = Me.Text
                                    MsgBox(_Msg, MsgBoxStyle.Critical, _Msg_Titre)
                                    Exit Sub
                                End If

                                ' The parent's value passes through PrepareString before being
                                ' joined to JoinParent; only the first slot tagged with the parent
                                ' is used.
                                v_filtre_northwind = v_ChampRef.JoinParent + "=" + PrepareString(_tab_txt_Filtre(i).BoxText)
                                v_TableJointe = True
                                Exit For
                            End If
                        Next

                        ' The loop found no slot tagged with the parent field.
                        If v_TableJointe = False Then
                            _Msg = g_Local.GetText("_#0703", "'%1' doit être sélectionné dans un des filtres.", v_FieldName)
                            _Msg_Titre = Me.Text
                            MsgBox(_Msg, MsgBoxStyle.Critical, _Msg_Titre)
                            Exit Sub
                        End If

                    End If
                End If

                ' Open picker
                Switch_Ouvrir_Picker_Generique(_tab_txt_Filtre(p_IndexFiltre), v_ChampRef, v_filtre_northwind)

        End Select

    End Sub

    ''' <summary>
    ''' Builds a frmPickerCodeLib for the field's join table and row filter and binds it to the
    ''' target box. It shows the picker modally next to the box's button, disposes it, then requests
    ''' a recalculation. Boolean fields get the fixed three-row list, single selection, selection by
    ''' code and a hidden code column. Other fields are filled by Switch_Fill_Picker_Generique and
    ''' allow multiple selection.
    ''' </summary>
    Private Sub Filtres_Ouvrir_Picker_Generique(ByVal p_TextBox As VSFilterTextBox, _
                                               ByVal p_ChampRef As dtListeChampRow, _
                                               ByVal p_filtre_picker As String)

        Dim v_frmPicker As frmPickerCodeLib
        Dim v_ListePosition As Rectangle

        If _FormulaireCharge = False Then Exit Sub

        v_frmPicker = New frmPickerCodeLib

        With v_frmPicker
            ._DataTableName = p_ChampRef.JoinTable
            ._FiltreGrille = p_filtre_picker

            If p_ChampRef.id_Style = eSchemaStyleChampListe.Booleen Then
                ' Picker of boolean
                Filtres_Remplir_Liste_CodeLibelle_Boolean(.ds_ListeCodes)

                ' Do not allow multiple selection in boolean case
                ._SelectionMultiplePermise = False

                ' Do not select libelle ('1','0',' ' select code)
                ._SelectionLibelle = False

                ' Do not have code visible in boolean's picker
                ._Largeur_Colonne_Code = 0

            Else

                Switch_Fill_Picker_Generique(.ds_ListeCodes, p_ChampRef, p_filtre_picker)
                ' For field names starting with cod, id or meta_, SelectionLibelle is False, so
                ' the code rather than the label is taken.
                ._SelectionMultiplePermise = True

                ' Fermer le picker sur une double saisie d'un code commercial (et autres types de codes)
                ._SelectionLibelle = Not (p_ChampRef.FieldName.StartsWith("cod") OrElse p_ChampRef.FieldName.StartsWith("id") OrElse p_ChampRef.FieldName.StartsWith("meta_"))
            End If

            ' The picker writes the chosen values into this box.
            ._TextBox = p_TextBox

            'Set localized name
            If p_ChampRef.FieldName.StartsWith("id") OrElse p_ChampRef.FieldName.StartsWith("meta_") Then
                ._Titre_Colonne_Code = g_Local.GetText("_#0499", "Identifiant") 'Identifiant
            End If
            'Best guess at automatically determining current data type
            If p_ChampRef.FieldName.StartsWith("id") Then
                ' Only fields named id* get a text code column; meta_* fields get the Identifiant
                ' title but keep their column type.
                ._Type_Colonne_Code = eTextBoxColumnType.Text
            End If
            Select Case ._DataTableName
                Case "crmk_produit"
                    ' crmk_produit codes get a 130-pixel code column, and the picker is widened by
                    ' 120 pixels to fit.
                    ._Largeur_Colonne_Code = 130
                    .Width += 120
            End Select

            v_ListePosition = p_TextBox.RectangleToScreen(p_TextBox.ClientRectangle)
            ' RectangleToScreen gives the box's client area in screen coordinates; moving X by
            ' width minus 16 puts the picker's left edge under the box's button.
            v_ListePosition.X += p_TextBox.Width - 16
            ' Doit etre 16 dans ce cas (taille bouton dans le picker)
            .Location = v_ListePosition.Location

            .Formulaire_Configurer()
            ' On OK the form is selected again; on cancel nothing changes here.
            If .ShowDialog() = DialogResult.OK Then Me.Select(True, True)

            .Dispose()
        End With

        ' Runs after every close of the picker, whatever the dialog result.
        Formulaire_Demande_Recalcul()

    End Sub

    ''' <summary>
    ''' Shows the advanced filter window configured with this form. After it closes, for any result,
    ''' the window is disposed, a recalculation is requested and the layout is redone.
    ''' </summary>
    Private Sub Filtres_Ouvir_Fenetre_FiltreAvance()

        Dim v_frmCubeFiltreAvance As frmCubeFiltreAvance
        v_frmCubeFiltreAvance = New frmCubeFiltreAvance()
        v_frmCubeFiltreAvance.Formulaire_Configurer(Me)

        ' Montre le formulaire
        v_frmCubeFiltreAvance.ShowDialog()

        ' Libere le formulaire de la mémoire
        v_frmCubeFiltreAvance.Dispose()

        Formulaire_Demande_Recalcul()
        Formulaire_Agencer()

    End Sub

    ''' <summary>
    ''' Replaces ds with a new DataSet holding a "boolean" table with code and libelle columns. It
    ''' has three rows: OUI and NON, whose codes equal their localized labels and so match the text
    ''' Filtres_Remplir_FilterTextBox_Valeur shows for "1" and "0", and a " " code labeled
    ''' indifférent.
    ''' </summary>
    Private Sub Filtres_Remplir_Liste_CodeLibelle_Boolean(ByRef ds As DataSet)

        ds = New DataSet
        ds.Tables.Add("boolean")

        ds.Tables(0).Columns.Add("code")
        ds.Tables(0).Columns.Add("libelle")

        ' Ajout ligne true
        Dim v_NewDataRow As DataRow = ds.Tables(0).NewRow
        v_NewDataRow("code") = g_Local.GetText("_#0819", "OUI")  'True
        v_NewDataRow("libelle") = g_Local.GetText("_#0819", "OUI")  'True
        ds.Tables(0).Rows.Add(v_NewDataRow)

        ' Ajout ligne false
        v_NewDataRow = ds.Tables(0).NewRow
        v_NewDataRow("code") = g_Local.GetText("_#0946", "NON")    'False
        v_NewDataRow("libelle") = g_Local.GetText("_#0946", "NON")    'False
        ds.Tables(0).Rows.Add(v_NewDataRow)

        ' Ajout ligne pas renseignée
        v_NewDataRow = ds.Tables(0).NewRow
        ' The single-space code stands for "either value" and is the value shown unchanged by the
        ' boolean display conversion.
        v_NewDataRow("code") = " "
        v_NewDataRow("libelle") = g_Local.GetText("_#0851", "indifférent")
        ds.Tables(0).Rows.Add(v_NewDataRow)

    End Sub

    ''' <summary>
    ''' Opens the calendar picker at the slot's button, on the box's date when it parses and on
    ''' today otherwise. On OK, a box text ending in ":" has the picked date appended; otherwise the
    ''' date replaces the text. Cancel leaves the box unchanged and requests no recalculation.
    ''' </summary>
    Private Sub Filtres_Ouvrir_Picker_Date(ByVal p_IndexFiltre As Integer)

        Dim v_Picker As VSPickerCalendar
        Dim v_ControlLocation As Rectangle
        Dim v_Date As String = ""
        Dim ex As Exception

        v_Picker = New VSPickerCalendar

        With v_Picker

            .ButtonsVisible = False

            v_ControlLocation = _tab_txt_Filtre(p_IndexFiltre).RectangleToScreen(_tab_txt_Filtre(p_IndexFiltre).ClientRectangle)
            v_ControlLocation.X += _tab_txt_Filtre(p_IndexFiltre).Width - 16
            ' Doit etre 16 dans ce cas (taille bouton dans le picker)
            .Location = v_ControlLocation.Location

            ' Ouverture sur la date en cours dans la textbox si elle existe
            If _tab_txt_Filtre(p_IndexFiltre).Text.Length = 0 Then
                .CurrentDate = Today
            Else
                Try
                    ' Date.Parse uses the current culture; any parse failure falls back to today.
                    .CurrentDate = Date.Parse(_tab_txt_Filtre(p_IndexFiltre).Text)
                Catch ex
                    .CurrentDate = Today
                End Try
            End If

            If .ShowDialog() = DialogResult.OK Then
                If _tab_txt_Filtre(p_IndexFiltre).Text.EndsWith(":") Then
                    ' reconstruit le filtre avec la date choisie
                    v_Date = _tab_txt_Filtre(p_IndexFiltre).Text & .CurrentDate
                Else
                    ' le filtre devient égal à la date choisie
                    v_Date = .CurrentDate
                End If
            End If

            .Dispose()

        End With

        ' v_Date stays empty when the dialog was not confirmed.
        If v_Date.Length > 0 Then
            _tab_txt_Filtre(p_IndexFiltre).BoxText = v_Date
            ' Puts the caret after the new text.
            _tab_txt_Filtre(p_IndexFiltre).SelectionStart = v_Date.Length
            Formulaire_Demande_Recalcul()
        End If

    End Sub

#End Region

#Region "Conversion en directive SQL"

    ''' <summary>
    ''' Builds SQL for every slot that has a tag, text and a known field description. Slots without
    ''' a description are skipped without affecting the result.
    ''' </summary>
    Private Function Filtres_Construire_SQL_Criteres_avances() As Boolean

        Dim v_Result As Boolean = True

        For v_IndexFiltre As Integer = 0 To _ctMaxFiltre
            If Not String.IsNullOrEmpty(_tab_txt_Filtre(v_IndexFiltre).Tag) Then
                ' On saute un slot libre
                If Not String.IsNullOrEmpty(_tab_txt_Filtre(v_IndexFiltre).BoxText) Then
                    ' Récupère la description associée au champs
                    Dim v_db As dtListeChampRow
                    v_db = _dt_ChampRef.FindByFieldName(_tab_txt_Filtre(v_IndexFiltre).Tag.ToString())
                    If Not v_db Is Nothing Then
                        ' Any slot that fails to build makes the function return False.
                        v_Result = Filtres_Construire_SQL_TextBox(_tab_txt_Filtre(v_IndexFiltre), v_db) AndAlso v_Result
                    End If
                End If
            End If
        Next

        Return v_Result

    End Function

    Private Function Filtres_Construire_SQL_TextBox(ByVal p_FilterTextBox As VSFilterTextBox, _
                                                    ByVal p_ChampRef As dtListeChampRow) As Boolean
        Dim v_strFilter As String

        ' Marks the field as required before any building, even when BuildFilter later fails.
        p_ChampRef.Required = True

        ' The column and alias come from the cube or the CRM mapping, depending on the context
        ' flag.
        If _Contexte_Cube Then
            Filtres_Construire_SQL_Colonne_CUBE(p_FilterTextBox, p_ChampRef)
        Else
            Filtres_Construire_SQL_Colonne_CRM(p_FilterTextBox, p_ChampRef)
        End If

        p_FilterTextBox.ColumnType = _Win_Liste.Convert_IdStyle_to_FilterColumnType(p_ChampRef.id_Style)
        p_FilterTextBox.Engine = eFilterTextBoxEngine.SqlEngine
        p_FilterTextBox.DefaultOperatorIsEqual = True

        ' "n_a" in any case gives IS NULL, and "<>n_a" with any spaces gives IS NOT NULL, prefixed
        ' by the field's own TableAlias when it has one. Example: "< > N_A" with alias so and
        ' column x gives "so.x IS NOT NULL".
        If p_FilterTextBox.BoxText.ToLower() = "n_a" Then
            If (p_ChampRef.TableAlias.Length > 0) Then
                v_strFilter = p_ChampRef.TableAlias & "." & p_FilterTextBox.ColumnName & " IS NULL"
            Else
                v_strFilter = p_FilterTextBox.ColumnName & " IS NULL"
            End If
        ElseIf p_FilterTextBox.BoxText.ToLower().Replace(" ", "") = "<>n_a" Then
            If (p_ChampRef.TableAlias.Length > 0) Then
                v_strFilter = p_ChampRef.TableAlias & "." & p_FilterTextBox.ColumnName & " IS NOT NULL"
            Else
                v_strFilter = p_FilterTextBox.ColumnName & " IS NOT NULL"
            End If
        Else
            ' When the box cannot parse its text, False is returned and no filter is added for
            ' this slot.
            If p_FilterTextBox.BuildFilter() = False Then Return False
            v_strFilter = p_FilterTextBox.Filter
        End If
        'Remplacer certains noms par leurs équivalent dans l'alias de stockage
        If Not String.IsNullOrEmpty(p_ChampRef.ColumnName) Then
            ' A plain text replace, so every occurrence of the field name in the filter becomes
            ' the stored column name.
            v_strFilter = v_strFilter.Replace(p_ChampRef.FieldName, p_ChampRef.ColumnName)
        End If
        If Not String.IsNullOrEmpty(p_ChampRef.Expression) Then
            ' A computed field replaces "cub.<column>" with its expression in parentheses, e.g.
            ' "cub.c > 1" becomes "(expr) > 1".
            v_strFilter = v_strFilter.Replace("cub." & p_FilterTextBox.ColumnName, "(" & p_ChampRef.Expression & ")")
        End If

        Switch_Add_Filter(v_strFilter)

        Return True

    End Function

    Private Function Filtres_Construire_SQL_Colonne_CRM(ByVal p_FilterTextBox As VSFilterTextBox, _
                                                        ByVal p_ChampRef As dtListeChampRow) As Boolean

        p_FilterTextBox.ColumnName = p_ChampRef.FieldName

        ' Definit l'alias et le nom de la colonne
        If Not String.IsNullOrEmpty(p_ChampRef.TableAlias) Then
            If p_ChampRef.TableAlias.IndexOf(".") > -1 Then
                ' Cas d'une table jointe à une table jointe ex : RAC20050537/20051561
                p_FilterTextBox.TableAlias = p_ChampRef.TableAlias.Substring(0, p_ChampRef.TableAlias.IndexOf("."))
                p_FilterTextBox.ColumnName = p_ChampRef.TableAlias.Substring(p_ChampRef.TableAlias.IndexOf(".") + 1)
            Else
                p_FilterTextBox.TableAlias = p_ChampRef.TableAlias
            End If
        Else
            If String.IsNullOrEmpty(p_ChampRef.JoinTable) OrElse (p_ChampRef.FieldName.StartsWith("cod") OrElse p_ChampRef.FieldName.StartsWith("id")) Then
                ' Pas d'alias de table défini, dans ce cas on rajoute l'alias principal
                p_FilterTextBox.TableAlias = _Alias_Table
            Else
                p_FilterTextBox.TableAlias = ""
            End If
        End If

    End Function

    ''' <summary>
    ''' Sets the box's column and alias for cube lists by testing the lowercase field name in order;
    ''' the first match wins. Because cod_naf_division is tested before cod_naf, division fields
    ''' never reach the Devis-only branches. Names containing id_produit_serv_ or id_niv_interet_
    ''' take alias "mp" plus the text after the last underscore: "id_produit_serv_3" gives column
    ''' id_produit_serv and alias mp3.
    ''' </summary>
    Private Function Filtres_Construire_SQL_Colonne_CUBE(ByVal p_FilterTextBox As VSFilterTextBox, _
                                                         ByVal p_ChampRef As dtListeChampRow) As Boolean

        If p_ChampRef.FieldName.ToLower.Contains("code_departement") Then
            p_FilterTextBox.ColumnName = "code_departement"
            p_FilterTextBox.TableAlias = p_ChampRef.TableAlias
        ElseIf p_ChampRef.FieldName.ToLower.Contains("code_region") Then
            p_FilterTextBox.ColumnName = "code_region"
            p_FilterTextBox.TableAlias = p_ChampRef.TableAlias
        ElseIf p_ChampRef.FieldName.ToLower.Contains("lib_region") Then
            p_FilterTextBox.ColumnName = "lib_region"
            p_FilterTextBox.TableAlias = p_ChampRef.TableAlias
        ElseIf p_ChampRef.FieldName.ToLower.Contains("cod_naf_division") Then
            p_FilterTextBox.ColumnName = "cod_naf_division"
            p_FilterTextBox.TableAlias = "t18"
        ElseIf p_ChampRef.FieldName.ToLower.Contains("lib_naf_division") Then
            p_FilterTextBox.ColumnName = "lib_naf_division"
            p_FilterTextBox.TableAlias = "t19"
        ElseIf (_Contexte_TypeCube = eTypeCube.Devis) AndAlso p_ChampRef.FieldName.ToLower.Contains("cod_naf") Then
            p_FilterTextBox.ColumnName = "cod_naf"
            p_FilterTextBox.TableAlias = "t18"
        ElseIf (_Contexte_TypeCube = eTypeCube.Devis) AndAlso p_ChampRef.FieldName.ToLower.Contains("lib_naf") Then
            p_FilterTextBox.ColumnName = "lib_naf"
            p_FilterTextBox.TableAlias = "t18"
        ElseIf p_ChampRef.FieldName.ToLower.Contains("id_produit_serv_") Then
            p_FilterTextBox.ColumnName = "id_produit_serv"
            p_FilterTextBox.TableAlias = "mp" + p_ChampRef.FieldName.Substring(p_ChampRef.FieldName.LastIndexOf("_") + 1)
        ElseIf p_ChampRef.FieldName.ToLower.Contains("id_niv_interet_") Then
            p_FilterTextBox.ColumnName = "id_niv_interet"
            p_FilterTextBox.TableAlias = "mp" + p_ChampRef.FieldName.Substring(p_ChampRef.FieldName.LastIndexOf("_") + 1)
        Else
            ' A field of the cube table uses its CodColumn when that is not blank, and its field
            ' name otherwise.
            If p_ChampRef.IsCubeTableField Then
                If Not String.IsNullOrEmpty(p_ChampRef.CodColumn.Trim) Then
                    p_FilterTextBox.ColumnName = p_ChampRef.CodColumn
                Else
                    p_FilterTextBox.ColumnName = p_ChampRef.FieldName
                End If
            Else
                If Not String.IsNullOrEmpty(p_ChampRef.JoinColumn.Trim) Then
                    ' Other fields use "lib" plus JoinColumn from its first underscore on, e.g.
                    ' code_zone gives lib_zone.
                    p_FilterTextBox.ColumnName = "lib" + p_ChampRef.JoinColumn.Substring(p_ChampRef.JoinColumn.IndexOf("_")) 'code_zone -> lib_zone
                Else
                    p_FilterTextBox.ColumnName = "lib" + p_ChampRef.FieldName.Substring(p_ChampRef.FieldName.IndexOf("_")) 'code_zone -> lib_zone
                End If
            End If
            ' Alias precedence: the field's own alias, then the main alias for cube-table fields,
            ' then none.
            If Not String.IsNullOrEmpty(p_ChampRef.TableAlias) Then
                p_FilterTextBox.TableAlias = p_ChampRef.TableAlias
            Else
                If p_ChampRef.IsCubeTableField Then
                    p_FilterTextBox.TableAlias = _Alias_Table
                Else
                    p_FilterTextBox.TableAlias = ""
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Each checked relation-type box adds a so.id_type_relation condition through
    ''' addCheckedFilter, which fills two separate accumulators. For contact lists, the "without
    ''' company" box adds co.id_societe with value 0. Each accumulator is passed to
    ''' Switch_Add_Filter as its own filter.
    ''' </summary>
    Private Sub Filtres_Construire_SQL_TypeRelation()

        Dim v_Critere_commercial As String
        Dim v_Critere_commercial_societe As String = ""

        v_Critere_commercial = ""

        addCheckedFilter(v_Critere_commercial, v_Critere_commercial_societe, chk_Suspects.Checked, "so.id_type_relation", eSchemaTypeRelation.Suspect)
        addCheckedFilter(v_Critere_commercial, v_Critere_commercial_societe, chk_Prospects.Checked, "so.id_type_relation", eSchemaTypeRelation.Prospect)
        addCheckedFilter(v_Critere_commercial, v_Critere_commercial_societe, chk_Clients.Checked, "so.id_type_relation", eSchemaTypeRelation.Client)
        addCheckedFilter(v_Critere_commercial, v_Critere_commercial_societe, chk_Fournisseurs.Checked, "so.id_type_relation", eSchemaTypeRelation.Fournisseur)
        addCheckedFilter(v_Critere_commercial, v_Critere_commercial_societe, chk_Partenaires.Checked, "so.id_type_relation", eSchemaTypeRelation.Partenaire)
        addCheckedFilter(v_Critere_commercial, v_Critere_commercial_societe, chk_Concurrents.Checked, "so.id_type_relation", eSchemaTypeRelation.Concurrent)

        If _Contexte_TableListe = eSchemaTable.crmd_contact Then
            addCheckedFilter(v_Critere_commercial, v_Critere_commercial_societe, chk_Sans_Societe.Checked, "co.id_societe", 0)
        End If

        Switch_Add_Filter(v_Critere_commercial)
        Switch_Add_Filter(v_Critere_commercial_societe)

    End Sub

    Private Sub Filtres_Construire_SQL_Contacts()

        Dim v_SqlWhere_Personne As String = ""

        ' Each checked contact flag adds a co.<flag>=1 term joined by addAnd; when none is
        ' checked, an empty string is passed on.
        If chk_FiltreContact_Decideurs.Checked = True Then
            addAnd(v_SqlWhere_Personne, "co.decideur=1")
        End If
        If chk_FiltreContact_Signataires.Checked = True Then
            addAnd(v_SqlWhere_Personne, "co.signataire=1")
        End If
        If chk_FiltreContact_Principal.Checked = True Then
            addAnd(v_SqlWhere_Personne, "co.principal=1")
        End If
        If chk_FiltreContact_Principal_Etablis.Checked = True Then
            addAnd(v_SqlWhere_Personne, "co.principal_etablis=1")
        End If

        Switch_Add_Filter(v_SqlWhere_Personne)

    End Sub

    ''' <summary>
    ''' Builds the opportunity clause with aliases chosen by context. Priority boxes give values 0,
    ''' 1 and 2. A checked closure box adds id_etat_opport = 0, and a chosen stage requires
    ''' num_ordre at least its value. The two date ranges are added separately through
    ''' Filtres_Construire_SQL_Plage_Dates.
    ''' </summary>
    Private Sub Filtres_Construire_SQL_Opportunites()

        Dim v_TableOpportunite As String
        Dim v_AliasTableOpportunite As String
        Dim v_AliasTableEtape As String
        Dim v_Critere_opport_priorite As String = ""
        Dim v_Critere_opport_priorite_tmp As String
        Dim v_Critere_opport_etat_tmp As String = ""

        v_Critere_opport_priorite_tmp = ""

        If _Contexte_Cube Then
            v_AliasTableOpportunite = "cub"
            v_TableOpportunite = "t8"
            v_AliasTableEtape = "t33s"
        Else
            v_AliasTableOpportunite = "op"
            v_TableOpportunite = " ope"
            v_AliasTableEtape = "opv"
        End If

        addCheckedFilter(v_Critere_opport_priorite_tmp, v_Critere_opport_etat_tmp, chk_FiltreOpport_Bas.Checked, v_AliasTableOpportunite & ".id_priorite", 0)
        addCheckedFilter(v_Critere_opport_priorite_tmp, v_Critere_opport_etat_tmp, chk_FiltreOpport_Normal.Checked, v_AliasTableOpportunite & ".id_priorite", 1)
        addCheckedFilter(v_Critere_opport_priorite_tmp, v_Critere_opport_etat_tmp, chk_FiltreOpport_Haut.Checked, v_AliasTableOpportunite & ".id_priorite", 2)

        ' The two priority accumulators are ANDed into the main clause, which is passed on once at
        ' the end.
        addAnd(v_Critere_opport_priorite, v_Critere_opport_priorite_tmp)
        addAnd(v_Critere_opport_priorite, v_Critere_opport_etat_tmp)

        If chk_FiltreOpport_Cloture.Checked = True Then
            addAnd(v_Critere_opport_priorite, v_AliasTableOpportunite & ".id_etat_opport = 0")
        End If

        Filtres_Construire_SQL_Plage_Dates(v_AliasTableOpportunite & ".date_creation", dat_Opport_Creation_Du, dat_Opport_Creation_Au)
        Filtres_Construire_SQL_Plage_Dates(v_TableOpportunite & ".date_sign_prevue", dat_Opport_Signature_Du, dat_Opport_Signature_Au)

        ' Index 0 means no stage was chosen, so no stage condition is added.
        If cbo_Opport_Etape.SelectedIndex > 0 Then
            addAnd(v_Critere_opport_priorite, v_AliasTableEtape & ".num_ordre >= " + cbo_Opport_Etape.SelectedValueMember.ToString)
        End If

        If trk_Opport_Probabilite.Value > 0 Then
            ' The slider value is rounded down to a multiple of 5 by integer division: 37 \ 5 = 7,
            ' times 5 gives "probabilite >= 35".
            addAnd(v_Critere_opport_priorite, v_TableOpportunite & ".probabilite >= " + ((trk_Opport_Probabilite.Value \ 5) * 5).ToString)
        End If

        Switch_Add_Filter(v_Critere_opport_priorite)

    End Sub

#End Region

End Class
