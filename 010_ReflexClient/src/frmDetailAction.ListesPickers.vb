' Adds the contact list, memo commands, picker fields, edit commands and view switching to the
' action detail form. The contact grid's column style is built once by Contact_Init_Grille.
' Contact_Plug_Liste puts a fresh DataView over ds_ListeContact.crmd_contact, and
' Contact_Filtrer_Liste narrows that view to the action's company in row_DetailAction. Each picker
' field works the same way: the right button opens a modal picker, writes the chosen id and label
' into row_DetailAction and the text box, and may fill in an empty company, establishment or
' contact. The left button opens the linked record's detail form through frmMain. Most handlers
' return early until _FormulaireCharge is set, and _EcranCourant, with ECRAN_CHANGEMENT as a busy
' marker, tracks which set of tabs is shown.
#Region " Imports "

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea.dsAction0
Imports ReflexClient.StorageArea
Imports System.Windows.Forms

#End Region

Partial Public Class frmDetailAction
    Inherits System.Windows.Forms.Form

#Region "Initialisation"

    ''' <summary>
    ''' Builds one read-only DataGridTableStyle with nine columns mapped to crmd_contact fields, and
    ''' sends every column's CellFormat to Contact_FormatterCellules. The array is declared 0 to 9
    ''' and filled from 1, so each column's array index equals the number passed to its constructor.
    ''' </summary>
    Private Sub Contact_Init_Grille()
        '--------------------------------
        'Initialisations de la grille
        '--------------------------------
        Dim cof_Grid As New DataGridTableStyle()
        Dim collgrid(9) As VSDataGridTextBoxColumn
        Dim i As Integer

        For i = 1 To 9
            collgrid(i) = New VSDataGridTextBoxColumn(i)
            AddHandler collgrid(i).CellFormat, New VSFormatCellEventHandler(AddressOf Contact_FormatterCellules)
        Next

        ' Columns 6 to 9 (principal, principal_etablis, decideur, signataire) are drawn as
        ' booleans; columns 1 to 5 stay plain text.
        For i = 6 To 9
            collgrid(i).ColumnType = eTextBoxColumnType.Boolean
        Next

        '--------------------------
        '--- Titre de la section
        '--------------------------
        lbl_ts_Contact_Titre.Text = g_Local.GetText("_#0095", "Liste des contacts dans la société")

        '--------------------------
        '--- Configuration de la grille
        '--------------------------
        With gri_ListeContact
            ' Binds the grid to whatever dv_ListeContact holds at this moment. Contact_Plug_Liste
            ' rebinds the grid each time it replaces the view. DataMember is empty because the
            ' DataView is itself the list.
            .DataSource = dv_ListeContact
            .DataMember = ""
            ' The style object is added before its columns are filled in. Because it is the same
            ' object, the columns added below still appear in the grid.
            .TableStyles.Add(cof_Grid)
        End With

        With cof_Grid
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {collgrid(1), collgrid(2), collgrid(3), _
                                                collgrid(4), collgrid(5), collgrid(6), _
                                                collgrid(7), collgrid(8), collgrid(9)})
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' The MappingName must match the name of the table behind the bound DataView, or the
            ' grid ignores this style and shows default columns.
            .MappingName = "crmd_contact"
            .ReadOnly = True
            .RowHeadersVisible = False
            ' Clicking a header can change the view's sort order; Contact_Filtrer_Liste puts the
            ' sort back to nom_prenom_contact on its next call.
            .AllowSorting = True
        End With

        '--------------------------
        '--- Réglage de chaque colonne
        '--------------------------
        With collgrid(1)
            ' With width 0 the favori column is hidden, but it is still grid column 0, which
            ' Contact_FormatterCellules reads to colour favourite rows.
            .HeaderText = ""
            .MappingName = "favori"
            .ReadOnly = True
            .Width = 0
        End With

        With collgrid(2)
            .HeaderText = g_Local.GetText("_#0052", "Civilité")
            .MappingName = "lib_civilite"
            .ReadOnly = True
            .Width = 40
        End With

        With collgrid(3)
            .HeaderText = g_Local.GetText("_#0025", "Nom, prénom")
            .MappingName = "nom_prenom_contact"
            .ReadOnly = True
            .Width = 180
        End With

        With collgrid(4)
            .HeaderText = g_Local.GetText("_#0028", "Titre")
            .MappingName = "lib_titre"
            .ReadOnly = True
            .Width = 120
        End With

        With collgrid(5)
            .HeaderText = g_Local.GetText("_#0047", "Etablissement")
            .MappingName = "lib_etablis"
            .ReadOnly = True
            .Width = 120
        End With

        With collgrid(6)
            .HeaderText = g_Local.GetText("_#0053", "Ppal Soc.")
            .MappingName = "principal"
            .ReadOnly = True
            .Width = 50
        End With

        With collgrid(7)
            .HeaderText = g_Local.GetText("_#0054", "Ppal Etab.")
            .MappingName = "principal_etablis"
            .ReadOnly = True
            .Width = 50
        End With

        With collgrid(8)
            .HeaderText = g_Local.GetText("_#0055", "Déci")
            .MappingName = "decideur"
            .ReadOnly = True
            .Width = 32
        End With

        With collgrid(9)
            .HeaderText = g_Local.GetText("_#0056", "Sign")
            .MappingName = "signataire"
            .ReadOnly = True
            .Width = 32
        End With

    End Sub

#End Region

#Region "Gestion de la liste des contacts filtrés sur la société active"
    ''' <summary>
    ''' Replaces dv_ListeContact with a new view over ds_ListeContact.crmd_contact and rebinds the
    ''' grid to it. The new view has no filter and no sort, so it shows every contact row until
    ''' Contact_Filtrer_Liste runs. It must run before that method, which uses dv_ListeContact
    ''' directly.
    ''' </summary>
    Public Sub Contact_Plug_Liste()
        '----------------------------------------------------------
        'Mappe la table Contact en vue d'afficher la liste filtrée
        '----------------------------------------------------------
        dv_ListeContact = New DataView()
        dv_ListeContact.Table = ds_ListeContact.crmd_contact

        gri_ListeContact.DataSource = dv_ListeContact
        gri_ListeContact.DataMember = ""

    End Sub

    ''' <summary>
    ''' Limits the contact list to the action's current company, sorts it by name and selects the
    ''' first row when there is one. It is called after every picker change that can alter
    ''' id_societe.
    ''' </summary>
    Private Sub Contact_Filtrer_Liste()
        '------------------------------
        'Filtrage de la liste Contact
        '------------------------------
        dv_ListeContact.RowFilter = "id_societe = " & CStr(row_DetailAction.id_societe)
        dv_ListeContact.Sort = "nom_prenom_contact"

        ' Clears the selection first, then selects row 0 only if the filtered view has rows. The
        ' toolbar commands work on the grid's selection, so after this a non-empty list has a
        ' current contact and an empty list has none.
        gri_ListeContact.UnSelectAllRows()

        If dv_ListeContact.Count > 0 Then
            gri_ListeContact.Select(0)
        End If

        ' The status bar is refreshed last, once the filter and selection are in place.
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    ''' <summary>
    ''' Runs for each cell of every column. SetRowBrushes first applies the grid's normal row
    ''' colours. Then, if the hidden favori cell (column 0) is True and the row is not selected, the
    ''' text colour is switched to blue, so selected rows keep their selection colours.
    ''' </summary>
    Private Sub Contact_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        '-----------------------------------------------------------
        'Formattage des cellules de la liste
        '-----------------------------------------------------------
        gri_ListeContact.SetRowBrushes(e)

        If gri_ListeContact(e.Row, 0) = True And e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If

    End Sub

#Region " Intégration à la barre d'outils Contact "

    ''' <summary>
    ''' Opens contact creation for the action's company through the main form; the new contact is
    ''' not linked to the action here.
    ''' </summary>
    Private Sub btn_ts_Contact_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Nouveau.Click
        '----------------------------------------
        'Commande barre : Nouveau Contact
        '----------------------------------------
        frmMain.DefInstance.Contact_Nouveau(row_DetailAction.id_societe, 0, "")

    End Sub

    ''' <summary>
    ''' Edits the contact selected in gri_ListeContact; the main form reads the selection from the
    ''' grid passed to it.
    ''' </summary>
    Private Sub btn_ts_Contact_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Modifier.Click
        '-----------------------------------------
        'Commande barre : Modifier Contact
        '-----------------------------------------
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)

    End Sub

    Private Sub btn_ts_Contact_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Supprimer.Click
        '------------------------------------------
        'Commande barre : Supprimer Contact
        '------------------------------------------
        frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)

    End Sub

    ''' <summary>
    ''' The Boolean passed to Favoris_BasculerContact picks the direction: True here adds the
    ''' favourite, and False in the Retirer handler below removes it.
    ''' </summary>
    Private Sub btn_ts_Contact_Favoris_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Favoris_Ajouter.Click
        '-----------------------------------------------------------
        'Commande barre : Créer un favoris "Contact" pour l'action
        '-----------------------------------------------------------
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, True)

    End Sub

    Private Sub btn_ts_Contact_Favoris_Retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Favoris_Retirer.Click
        '-----------------------------------------------------------
        'Commande barre : Supprimer un favoris "Contact" de l'action
        '-----------------------------------------------------------
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, False)

    End Sub

#End Region

#Region " Intégration au menu contextuel Contact "

    ''' <summary>
    ''' A double-click on a row does the same as the toolbar's Modifier button.
    ''' </summary>
    Private Sub gri_ListeContact_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListeContact.DoubleClick
        '------------------------
        'Commande menu contextuel : Modifier contact
        '------------------------

        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)

    End Sub

    ''' <summary>
    ''' Shows the clicked cell's value as the grid's tooltip, skipping DBNull cells so the previous
    ''' tooltip stays. Non-null values are turned into text implicitly, so a boolean column shows
    ''' True or False.
    ''' </summary>
    Private Sub gri_ListeContact_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListeContact.LeftClick

        If Not IsDBNull(gri_ListeContact(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeContact, gri_ListeContact(e.Row, e.Column))
        End If

    End Sub

    Private Sub gri_ListeContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles gri_ListeContact.KeyDown

        ' The Delete key deletes only when the context-menu item mnu_SupprimerContact is enabled,
        ' so the keyboard follows the same enabled state as the menu.
        If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerContact.Enabled Then
            frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
        End If

    End Sub

#End Region

#End Region

#Region "Gestion de la liste des memos (Version grille) "

    ''' <summary>
    ''' Every memo command that creates or edits first sets _Win_Memo.Id_Societe to the action's
    ''' company, so the memo window works on the current company even after a picker has changed it.
    ''' The delete commands do not set it.
    ''' </summary>
    Private Sub gri_ListeMemo_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListeMemo.DoubleClick
        '-----------------------------------------------
        'Commande menu ctx Grille de liste : Modifier
        '-----------------------------------------------
        _Win_Memo.Id_Societe = row_DetailAction.id_societe
        _Win_Memo.Memo_Modifier()

    End Sub

    ''' <summary>
    ''' A double-click on the empty area of the grid creates a memo, but only when the "new memo"
    ''' menu item is enabled.
    ''' </summary>
    Private Sub gri_Listememo_BackgroundDoubleClick() _
    Handles gri_ListeMemo.BackgroundDoubleClick
        '----------------------------------------------------------------------
        'Commande menu ctx Grille de liste (Clic à coté des lignes) : Nouveau
        '----------------------------------------------------------------------
        If mnu_NouveauMemo.Enabled Then
            _Win_Memo.Id_Societe = row_DetailAction.id_societe
            _Win_Memo.Memo_Nouveau()
        End If

    End Sub

    Private Sub gri_ListeMemo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles gri_ListeMemo.KeyDown
        '------------------------------------------------------------------
        'RAccourci clavier
        '------------------------------------------------------------------
        If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerMemo.Enabled Then
            _Win_Memo.Memo_Supprimer()
        End If

    End Sub


    ''' <summary>
    ''' One handler serves both filter combo boxes. It is skipped during loading, so filling the
    ''' combos while the form loads does not trigger filtering.
    ''' </summary>
    Private Sub cbo_CategorieMemo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cbo_CategorieMemo.SelectedIndexChanged, cbo_UserCreationMemo.SelectedIndexChanged
        '------------------------------------------------------------------
        'Filtrage de la liste des mémos
        '------------------------------------------------------------------
        If _FormulaireCharge Then _Win_Memo.Filtrer_Liste()

    End Sub

    Protected Sub Txt_VisuMemo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_VisuMemo.MouseDown
        '------------------------------------------------------------------
        'Dans le contexte du compactage de la liste : double clic ouvre la fenêtre "Gérer"
        '------------------------------------------------------------------
        If e.Button = MouseButtons.Left And e.Clicks = 2 Then
            _Win_Memo.Id_Societe = row_DetailAction.id_societe
            _Win_Memo.Memo_Modifier()
        End If

    End Sub

    ''' <summary>
    ''' Saves the splitter position in the user settings; the load guard stops the layout set during
    ''' loading from overwriting the stored value.
    ''' </summary>
    Private Sub Split_Memo_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Split_Memo.SplitterMoved
        '------------------------------
        'Sauvegarde de la position du splitter de la liste des mémos
        '------------------------------
        If _FormulaireCharge Then
            g_WinUser.App_Notes_SplitPosition = Split_Memo.SplitPosition
        End If
    End Sub


#Region " Intégration à la barre d'outils "

    Private Sub btn_ts_Memo_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Nouveau.Click
        '----------------------------------------
        'Commande barre : Nouvelle note
        '----------------------------------------
        _Win_Memo.Id_Societe = row_DetailAction.id_societe
        _Win_Memo.Memo_Nouveau()

    End Sub

    Private Sub btn_ts_Memo_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Modifier.Click
        '-----------------------------------------
        'Commande barre : Modifier note
        '-----------------------------------------
        _Win_Memo.Id_Societe = row_DetailAction.id_societe
        _Win_Memo.Memo_Modifier()

    End Sub

    Private Sub btn_ts_Memo_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Supprimer.Click
        '------------------------------------------
        'Commande barre : Supprimer note
        '------------------------------------------
        _Win_Memo.Memo_Supprimer()

    End Sub

#End Region

#Region " Intégration au menu contextuel Memos "

    Private Sub mnu_NouveauMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pop_ts_nouveauMemo.Click, mnu_NouveauMemo.Click
        '------------------------
        'Commande menu contextuel : Nouvelle note
        '------------------------
        _Win_Memo.Id_Societe = row_DetailAction.id_societe
        _Win_Memo.Memo_Nouveau()

    End Sub

    Private Sub mnu_ModifierMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pop_ts_ModifierMemo.Click, mnu_ModifierMemo.Click
        '--------------------------
        'Commande menu contextuel : Modifier note
        '--------------------------
        _Win_Memo.Id_Societe = row_DetailAction.id_societe
        _Win_Memo.Memo_Modifier()

    End Sub

    Private Sub mnu_SupprimerMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pop_ts_SupprimerMemo.Click, mnu_SupprimerMemo.Click
        '---------------------------
        'Commande menu contextuel : Supprimer note
        '---------------------------
        _Win_Memo.Memo_Supprimer()

    End Sub

#End Region

#End Region

#Region "Evènements Picker"
    Private Sub txt_type_action_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_type_action.RightButtonClick

        ' Does nothing while the form is loading; the same guard starts every picker handler
        ' below.
        If Not _FormulaireCharge Then Return

        'Formulaire non verrouillé car c'est forcément la création d'une action
        Action_Choisir_Type_Action(False)

    End Sub

    ''' <summary>
    ''' Opens the company's detail form, and does nothing when the action has no company (id 0 or
    ''' below). The order is: attach the detail form in frmMain, reset its navigation to a single
    ''' entry for this id, and configure it in Modification mode. If configuration returns False,
    ''' the form is not shown.
    ''' </summary>
    Private Sub txt_lib_societe_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_Societe.LeftButtonClick

        If Not _FormulaireCharge Then Return
        If row_DetailAction.id_societe <= 0 Then Return

        frmMain.DefInstance.Societe_plug_formulaire_detail()

        With frmDetailSociete.DefInstance
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_DetailAction.id_societe)
            If Not .Formulaire_Configurer(eModeSaisie.Modification, eSchemaTypeRelation.Aucun, False) Then Exit Sub
        End With

        frmMain.DefInstance.Societe_show_formulaire_detail()

    End Sub

    ''' <summary>
    ''' Opens the company picker on the shared ds_ListeSociete. On OK it stores the chosen company,
    ''' refilters the contact list, relocks the pickers and moves focus back to the form. The picker
    ''' is disposed whether or not a choice was made.
    ''' </summary>
    Private Sub txt_Lib_Societe_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_Societe.RightButtonClick

        If Not _FormulaireCharge Then Return

        Dim p As New frmPickerSociete

        With p
            .ds_ListeSociete = ds_ListeSociete
            .StartPosition = Windows.Forms.FormStartPosition.CenterParent
            .Formulaire_Configurer()

            If .ShowDialog = DialogResult.OK Then

                ' Establishment and contact belong to the old company, so both are reset to 0 and
                ' their labels refreshed only when the company actually changes. For example,
                ' current company 5 and chosen 8 clears both; choosing 5 again keeps them.
                If row_DetailAction.id_societe <> ._Id_Choisi Then
                    row_DetailAction.id_etablissement = 0
                    Me.txt_Lib_Etablis.BoxText = _App_Etablis.Get_Lib_Etablis(row_DetailAction.id_etablissement)

                    row_DetailAction.id_contact = 0
                    Me.txt_Lib_contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, 0)
                End If

                ' The id is assigned before Contact_Filtrer_Liste runs, because the filter reads
                ' row_DetailAction.id_societe.
                row_DetailAction.id_societe = ._Id_Choisi
                Me.txt_Lib_Societe.BoxText = ._Lib_Choisi

                Call Contact_Filtrer_Liste()
                Call Formulaire_Verrouiller_Picker()
                Me.Select(True, True)

            End If

            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Opens the establishment's detail form in the same way as the company link. No parent company
    ''' is passed (_Id_Societe_Parente = 0).
    ''' </summary>
    Private Sub txt_lib_Etablis_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_Etablis.LeftButtonClick

        If Not _FormulaireCharge Then Return
        If row_DetailAction.id_etablissement <= 0 Then Return

        Etablis_plug_formulaire_detail()

        With frmDetailEtablis.DefInstance
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_DetailAction.id_etablissement)
            ._Id_Societe_Parente = 0
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With

        Etablis_show_formulaire_detail()

    End Sub

    ''' <summary>
    ''' The establishment picker receives the action's company id. On OK only the establishment
    ''' changes; company and contact are left as they are, so the contact list is not refiltered.
    ''' </summary>
    Private Sub txt_Lib_Etablis_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_Etablis.RightButtonClick

        If Not _FormulaireCharge Then Return

        Dim p As New frmPickerStandard

        With p
            ._Id_Societe = row_DetailAction.id_societe
            .Formulaire_Configurer(_oBag, eSchemaTable.crmd_etablissement)
            .StartPosition = Windows.Forms.FormStartPosition.CenterParent

            If .ShowDialog = DialogResult.OK Then
                row_DetailAction.id_etablissement = ._Id_Choisi
                Me.txt_Lib_Etablis.BoxText = ._Lib_Choisi
                Call Formulaire_Verrouiller_Picker()
                Me.Select(True, True)
            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Opens the linked contact's detail form; nothing happens when no contact is set.
    ''' </summary>
    Private Sub txt_Lib_Contact_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_contact.LeftButtonClick

        If Not _FormulaireCharge Then Return
        If row_DetailAction.id_contact <= 0 Then Return

        frmMain.DefInstance.Contact_plug_formulaire_detail()

        With frmDetailContact.DefInstance
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_DetailAction.id_contact)
            If Not .Formulaire_Configurer(eModeSaisie.Modification, False) Then Exit Sub
        End With

        frmMain.DefInstance.Contact_show_formulaire_detail()

    End Sub

    ''' <summary>
    ''' After a contact is chosen, its company is copied in only when the action has none. Its
    ''' establishment is copied in only when the action's company now equals the contact's company
    ''' and no establishment is set. For example, company 0 with establishment 0, picking a contact
    ''' of company 12 and establishment 3, gives 12 and 3. Company 7 with a contact of company 12
    ''' keeps 7 and leaves the establishment alone.
    ''' </summary>
    Private Sub txt_Lib_Contact_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_contact.RightButtonClick

        If Not _FormulaireCharge Then Return

        Dim p As New frmPickerContact
        With p

            .ds_ListeContact = ds_ListeContact
            ._Id_Societe = row_DetailAction.id_societe
            .StartPosition = Windows.Forms.FormStartPosition.CenterParent
            .Formulaire_Configurer()

            If .ShowDialog = DialogResult.OK Then
                row_DetailAction.id_contact = ._Id_Choisi
                Me.txt_Lib_contact.BoxText = ._Lib_Choisi
                If row_DetailAction.id_societe = 0 Then
                    'Si la société est vide, elle n'est plus recalculée par les Lookup Service. 
                    row_DetailAction.id_societe = ._Id_Societe
                    Me.txt_Lib_Societe.BoxText = ._Lib_Societe
                End If
                ' The test uses id_societe after the block above may have filled it, so a company
                ' taken from the contact also allows the establishment to be taken.
                If row_DetailAction.id_societe = ._Id_Societe AndAlso _
                 row_DetailAction.id_etablissement = 0 Then
                    'Si la société est confirmée, l'établissement est vide et elle est la même
                    'alors l'établissement n'est plus recalculé par les Lookup Service
                    row_DetailAction.id_etablissement = ._Id_Etablis
                    Me.txt_Lib_Etablis.BoxText = _App_Etablis.Get_Lib_Etablis(._Id_Etablis)
                End If

                ' The contact list is refiltered after the company may have changed, and before
                ' the pickers are relocked.
                Call Contact_Filtrer_Liste()
                Call Formulaire_Verrouiller_Picker()
                Me.Select(True, True)

            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Opens the linked opportunity's detail form; nothing happens when no opportunity is set.
    ''' </summary>
    Private Sub txt_lib_opport_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_opport.LeftButtonClick

        If Not _FormulaireCharge Then Return
        If row_DetailAction.id_opport <= 0 Then Return

        frmMain.DefInstance.Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance
            ._oNavigation.Reset(0)
            ._oNavigation.Add(row_DetailAction.id_opport)
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With

        frmMain.DefInstance.Opport_show_formulaire_detail()

    End Sub

    ''' <summary>
    ''' The opportunity picker receives the current company id and its displayed label as its
    ''' filter. After a choice, company and establishment are filled the same way as in the contact
    ''' picker. The opportunity's contact is copied in as well, but only when the companies match
    ''' and the action has not been saved yet (id_action = 0), so an existing action keeps its
    ''' contact.
    ''' </summary>
    Private Sub txt_Lib_Opport_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_Lib_opport.RightButtonClick

        If Not _FormulaireCharge Then Return

        Dim p As New frmPickerOpport

        With p
            ._Id_Societe_Filtre = row_DetailAction.id_societe
            ._Lib_Societe_Filtre = txt_Lib_Societe.BoxText
            .Formulaire_Configurer(_oBag)
            .StartPosition = Windows.Forms.FormStartPosition.CenterParent

            If .ShowDialog = DialogResult.OK Then

                row_DetailAction.id_opport = ._Id_Choisi
                Me.txt_Lib_opport.BoxText = ._Lib_Choisi

                If row_DetailAction.id_societe = 0 Then
                    'Si la société est vide, elle n'est plus recalculée par les Lookup Service. 
                    row_DetailAction.id_societe = ._Id_Societe
                    Me.txt_Lib_Societe.BoxText = ._Lib_Societe
                End If
                If row_DetailAction.id_societe = ._Id_Societe AndAlso _
                 row_DetailAction.id_etablissement = 0 Then
                    'Si la société est confirmée, l'établissement est vide et elle est la même
                    'alors l'établissement n'est plus recalculé par les Lookup Service
                    row_DetailAction.id_etablissement = ._Id_Etablis
                    Me.txt_Lib_Etablis.BoxText = _App_Etablis.Get_Lib_Etablis(._Id_Etablis)
                End If
                ' For example, a new action (id_action 0) on company 12, picking an opportunity of
                ' company 12 with contact 30, gets contact 30; once the action has an id, the
                ' contact stays unchanged.
                If row_DetailAction.id_societe = ._Id_Societe AndAlso _
                 row_DetailAction.id_action = 0 Then
                    'Si la société est confirmée et cette action n'existe pas  encore alors le contact n'est plus recalculé par les Lookup Service
                    row_DetailAction.id_contact = ._Id_Contact
                    Me.txt_Lib_contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, ._Id_Contact)
                End If

                Call Contact_Filtrer_Liste()
                Call Formulaire_Verrouiller_Picker()
                ' Opport_Charger runs after the company and contact fields are settled, once the
                ' contact list has been refiltered.
                Call Opport_Charger()
                Me.Select(True, True)

            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Sets the user in charge of the action. CType narrows the chosen id to Int16, so an id
    ''' outside -32768 to 32767 raises an OverflowException. The label is written to both the field
    ''' and the summary box so they stay in step.
    ''' </summary>
    Private Sub txt_User_action_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txt_User_action.RightButtonClick

        If Not _FormulaireCharge Then Return

        Dim p As New frmPickerStandard
        With p

            .Formulaire_Configurer(_oBag, eSchemaTable.crmp_user)
            .StartPosition = Windows.Forms.FormStartPosition.CenterParent

            If .ShowDialog = DialogResult.OK Then
                row_DetailAction.id_user_action = CType(._Id_Choisi, Int16)
                Me.txt_User_action.BoxText = ._Lib_Choisi

                Me.txt_recap_User_action.BoxText = ._Lib_Choisi

                Call Formulaire_Verrouiller_Picker()

                Me.Select(True, True)
            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Same flow as the action user, for the closing user: the id is narrowed to Int16 and the
    ''' label is copied to both the field and the summary.
    ''' </summary>
    Private Sub txt_User_cloture_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txt_User_cloture.RightButtonClick

        If Not _FormulaireCharge Then Return

        Dim p As New frmPickerStandard
        With p

            .Formulaire_Configurer(_oBag, eSchemaTable.crmp_user)
            .StartPosition = Windows.Forms.FormStartPosition.CenterParent

            If .ShowDialog = DialogResult.OK Then
                row_DetailAction.id_user_cloture = CType(._Id_Choisi, Int16)
                Me.txt_User_cloture.BoxText = ._Lib_Choisi

                Me.txt_recap_User_cloture.BoxText = ._Lib_Choisi

                Call Formulaire_Verrouiller_Picker()

                Me.Select(True, True)
            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Refreshes the summary icons and labels after the priority is validated, but not during
    ''' loading.
    ''' </summary>
    Private Sub cbo_Priorite_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo_Priorite.Validated
        '-----------------------------------------------------
        'MAJ des icones et libellés du récapitulatif 
        '------------------------------------------------------
        If _FormulaireCharge Then Call Formulaire_Afficher_Icones_Labels()

    End Sub

    ''' <summary>
    ''' Applies the business rules for the new state, then updates the date and closing-user
    ''' controls to match it. It stops when the binding context has no crmd_action rows, since there
    ''' is then no current action to update.
    ''' </summary>
    Private Sub cbo_Etat_action_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cbo_Etat_action.Validated

        If Not _FormulaireCharge Then Return
        If Me.BindingContext(ds_DetailAction.crmd_action).Count = 0 Then Return


        'Applique les règles de gestion.
        'L'état de l'action ne peut pas être changé s'il est encours
        'ou cloture/annule et qu'au moins une tâche est encours.
        _App_Action.Change_Type_action(row_DetailAction, row_DetailAction.id_etat_action)

        With row_DetailAction

            ' The state is read after Change_Type_action, so any value that call sets decides
            ' which branch runs.
            Select Case .id_etat_action

                ' For this state both the start and closing dates are cleared, along with the
                ' closing user in the field and the summary.
                Case eEtatAction.à_effectuer_ou_en_cours
                    '-- Action vierge, donc on purge les dates qui ne sont plus
                    '-- utilisées
                    Me.dat_Date_debut.SetNullDate()
                    Me.dat_Date_cloture.SetNullDate()

                    Me.txt_User_cloture.BoxText = ""
                    Me.txt_recap_User_cloture.BoxText = ""

                ' A started action shows its start date but no closing date or closing user.
                Case eEtatAction.Commencé
                    Me.dat_Date_debut.BoxDate = .date_debut_encours
                    Me.dat_Date_cloture.SetNullDate()

                    Me.txt_User_cloture.BoxText = ""
                    Me.txt_recap_User_cloture.BoxText = ""

                ' Every other state shows both dates and looks up the closing user's name in
                ' ds_ListeUser, copying it to the summary box.
                Case Else
                    Me.dat_Date_debut.BoxDate = .date_debut_encours
                    Me.dat_Date_cloture.BoxDate = .date_cloture

                    Me.txt_User_cloture.BoxText = _App_User.Get_Nom_Prenom_User(ds_ListeUser, .id_user_cloture)
                    Me.txt_recap_User_cloture.BoxText = Me.txt_User_cloture.BoxText

            End Select

        End With

        ' Icons are refreshed before dates, after all the controls above hold their final values.
        Call Formulaire_Afficher_Icones_Labels()
        Call Formulaire_Afficher_dates()

    End Sub

    ''' <summary>
    ''' Each date field's Validated event refreshes only the date summary, and only after loading
    ''' has finished.
    ''' </summary>
    Private Sub dat_date_action_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles dat_date_action.Validated
        '-----------------------------------------------------
        'MAJ des icones et libellés du récapitulatif 
        '------------------------------------------------------
        If _FormulaireCharge Then Call Formulaire_Afficher_dates()

    End Sub

    Private Sub dat_Date_debut_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles dat_Date_debut.Validated
        '-----------------------------------------------------
        'MAJ des icones et libellés du récapitulatif
        '------------------------------------------------------
        If _FormulaireCharge Then Call Formulaire_Afficher_dates()

    End Sub

    Private Sub dat_Date_echeance_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles dat_Date_echeance.Validated
        '-----------------------------------------------------
        'MAJ des icones et libellés du récapitulatif
        '------------------------------------------------------
        If _FormulaireCharge Then Call Formulaire_Afficher_dates()

    End Sub

    Private Sub dat_Date_cloture_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles dat_Date_cloture.Validated
        '-----------------------------------------------------
        'MAJ des icones et libellés du récapitulatif 
        '------------------------------------------------------
        If _FormulaireCharge Then Call Formulaire_Afficher_dates()

    End Sub

    ''' <summary>
    ''' Clicking the creator's summary field starts an email to that user, unless the creator id is
    ''' null.
    ''' </summary>
    Private Sub txt_user_creation_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_recap_User_creation.LeftButtonClick

        If Not _FormulaireCharge Then Return

        If Not row_DetailAction.Isid_user_creationNull Then _
        Envoi_mail_user(row_DetailAction.id_user_creation)

    End Sub

    ''' <summary>
    ''' One handler serves both the action-user field and its summary copy; a null id does nothing.
    ''' </summary>
    Private Sub txt_user_action_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txt_recap_User_action.LeftButtonClick, txt_User_action.LeftButtonClick

        If Not _FormulaireCharge Then Return

        If Not row_DetailAction.Isid_user_actionNull Then _
        Envoi_mail_user(row_DetailAction.id_user_action)

    End Sub

    Private Sub txt_user_cloture_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txt_recap_User_cloture.LeftButtonClick, txt_User_cloture.LeftButtonClick

        If Not _FormulaireCharge Then Return

        If Not row_DetailAction.Isid_user_clotureNull Then _
        Envoi_mail_user(row_DetailAction.id_user_cloture)

    End Sub

#End Region

#Region "Gestion de la création de messages"

    ''' <summary>
    ''' Looks up the user's email in ds_ListeUser and opens a new message only when the address is
    ''' not empty; otherwise nothing happens.
    ''' </summary>
    Private Sub Envoi_mail_user(ByVal p_id_user As Integer)

        Dim _Email As String = _App_User.Get_Email_User(ds_ListeUser, p_id_user)

        If _Email.Length > 0 Then claMailService.Nouveau_Message(_Email)

    End Sub

#End Region

#Region "Menu editer"
    ''' <summary>
    ''' The edit commands act only on the focused control. A VSTextBox is tested first, then a
    ''' standard TextBox. Any other focused control ignores the command.
    ''' </summary>
    Private Sub Edition_Couper()
        '--------------------------
        ' Couper pressé
        '--------------------------
        If TypeOf Me.ActiveControl Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).Cut()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Cut()
        End If

    End Sub

    Private Sub Edition_Copier()
        '--------------------------
        ' Copier pressé
        '--------------------------
        If TypeOf Me.ActiveControl Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).Copy()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Copy()
        End If

    End Sub

    Private Sub Edition_Coller()
        '--------------------------
        ' Coller pressé
        '--------------------------
        If TypeOf Me.ActiveControl Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).Paste()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).Paste()
        End If

    End Sub

    Private Sub Edition_SelectionnerTout()
        '--------------------------------------------
        ' Sélectionner tout pressé
        '--------------------------------------------
        If TypeOf Me.ActiveControl Is VSTextBox Then
            CType(Me.ActiveControl, VSTextBox).SelectAll()
        ElseIf TypeOf Me.ActiveControl Is TextBox Then
            CType(Me.ActiveControl, TextBox).SelectAll()
        End If

    End Sub
#End Region

#Region "Changement de vue"

    ''' <summary>
    ''' Clears every view marker: menu checks, toolbar checks and both contextual menus. Each view
    ''' method calls this and then turns on only its own markers.
    ''' </summary>
    Private Sub ChangementAffichage_Init()
        '-------------------------------------------------
        'Initialisation des onglets
        '-------------------------------------------------
        Me.mnu_AllerGeneral.Checked = False
        Me.mnu_AllerContacts.Checked = False

        Me.ts_btn_ListeGeneral.Checked = False
        Me.ts_btn_ListeContact.Checked = False

        mnut_Contacts.Visible = False
        mnut_Memo.Visible = False

    End Sub

    ''' <summary>
    ''' Shows the General, Detail and Notes tabs. ECRAN_CHANGEMENT marks a rebuild in progress, so a
    ''' call made while the tabs are being replaced returns at once. If the general view is already
    ''' shown, only its first tab is reselected.
    ''' </summary>
    Private Sub ChangementAffichage_general()
        '---------------------
        'Affichage "Général"
        '---------------------

        If _EcranCourant = ECRAN_CHANGEMENT Then Return

        'Déjà affiché?
        If _EcranCourant = ECRAN_GENERAL Then
            Me.ongr_Action.SelectedTab = ong_General
            Return
        End If

        ' The busy marker is set before the tabs are cleared, and the final screen value is stored
        ' only after the menus are updated.
        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Action
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Detail)
            .TabPages.Add(ong_Notes)
            .SelectedTab = ong_General
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        Me.mnu_AllerGeneral.Checked = True
        ' The memo menu is shown only in the general view, which is the only view that includes
        ' the Notes tab.
        Me.mnut_Memo.Visible = True

        Me.ts_btn_ListeGeneral.Checked = True

        _EcranCourant = ECRAN_GENERAL

        Call Formulaire_Rafraichir_Bar_Statut()

    End Sub


    ''' <summary>
    ''' Creation view: like the general view but without the Notes tab or the memo menu. If this
    ''' view is already shown, the call returns without reselecting any tab.
    ''' </summary>
    Private Sub ChangementAffichage_Creation()

        '---------------------
        'Affichage "Création"
        '--------------------
        If _EcranCourant = ECRAN_CHANGEMENT Or _
        _EcranCourant = ECRAN_CREATION Then Return

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Action
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Detail)
            .SelectedTab = ong_General
            .ResumeLayout()


        End With


        ChangementAffichage_Init()
        Me.mnu_AllerGeneral.Checked = True
        Me.ts_btn_ListeGeneral.Checked = True

        _EcranCourant = ECRAN_CREATION

        Call Formulaire_Rafraichir_Bar_Statut()

    End Sub

    ''' <summary>
    ''' Contacts view: shows only the contact list tab and its menu. If the filtered view has rows,
    ''' the first one is selected so the contact commands have a target when the tab opens.
    ''' </summary>
    Private Sub ChangementAffichage_Contacts()
        '--------------------------------------
        'Affichage "Liste de contacts dans CRM"
        '--------------------------------------
        If _EcranCourant = ECRAN_CONTACTS Or _
        _EcranCourant = ECRAN_CHANGEMENT Then Return

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Action
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeContacts)
            .SelectedTab = ong_ListeContacts
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        Me.mnu_AllerContacts.Checked = True
        Me.mnut_Contacts.Visible = True
        Me.ts_btn_ListeContact.Checked = True

        If dv_ListeContact.Count > 0 Then
            gri_ListeContact.Select(0)
        End If

        _EcranCourant = ECRAN_CONTACTS

        Call Formulaire_Rafraichir_Bar_Statut()

    End Sub

#End Region


End Class
