Option Strict Off
Option Explicit On

Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Controls
Imports CalreVo.Kernel

Partial Public Class frmDetailContact
    Inherits System.Windows.Forms.Form

    ' Variable de recherche globale

    ' Variable locale

#Region "Contact_Communication"

    ''' <summary>
    ''' This pushes this contact's edited values and company fields into the main contact list, or
    ''' reloads that list.
    ''' </summary>
    Private Sub Contact_Rafraichir_Liste_Update()
        ' Rafraichir les valeurs principales contact dans frmMain.gri_ListeContact
        Dim drContact As dsContact1.crmd_contactRow
        Dim drSociete As dsSociete1.crmd_societeRow

        ' The window stays on top while the main list and status bar are refreshed. TopMost is
        ' cleared before the method ends.
        TopMost = True
        If _App_Contact.TableContactUpdated Then
            ' When the contact table itself was updated, the whole main list is reloaded instead
            ' of merging this one row.
            frmMain.DefInstance.Contact_Charger_Liste()
        Else
            ' With preserveChanges False, the detail values overwrite the list row. Columns that
            ' the list schema lacks are dropped, not added.
            ds_ListeContact.Merge(ds_DetailContact, False, MissingSchemaAction.Ignore)

            ' The lookup runs after the merge. It finds nothing when the contact is not in the
            ' main list, and the derived fields are then skipped.
            drContact = ds_ListeContact.crmd_contact.FindByid_contact(row_DetailContact.id_contact)
            If drContact IsNot Nothing Then

                ' ajout des champs lecture seule pour contacts detache 
                With drContact
                    ' The display name is built as "nom, prenom"; for example, nom "Martin" and
                    ' prenom "Paul" give "Martin, Paul".
                    .nom_prenom_contact = row_DetailContact.nom & ", " & row_DetailContact.prenom
                    .lib_titre = CStr(cbo_Titre.SelectedDisplayMember)
                    .lib_civilite = CStr(cbo_Civilite.SelectedDisplayMember)
                    ' An establishment id of 0 means none, so the establishment label is left as
                    ' the merge set it.
                    If .id_etablissement <> 0 Then
                        .lib_etablis = _App_Etablis.Get_Lib_Etablis(.id_etablissement)
                    End If

                    ' Champ deportés de la societe externe
                    drSociete = ds_ListeSociete.crmd_societe.FindByid_societe(row_DetailContact.id_societe)
                    If drSociete IsNot Nothing Then
                        .lib_societe = drSociete.lib_societe
                        .id_groupe = drSociete.id_groupe
                        .id_type_relation = drSociete.id_type_relation
                        .lib_type_relation = g_AppCache.LibFix_TypeRelation(drSociete.id_type_relation)
                        .id_commercial = drSociete.id_commercial
                        .id_commercial_2 = drSociete.id_commercial_2
                        .id_commercial_3 = drSociete.id_commercial_3
                        .id_suivi_affaire = drSociete.id_suivi_affaire

                        ' This is called only after the company fields have been copied into the
                        ' row.
                        _App_Contact.Set_Filter_Row(drContact)

                    End If

                    ' The derived read-only fields are committed so the list row is not left
                    ' marked as modified.
                    .AcceptChanges()

                End With

            End If

        End If

        ' Id il s'agit d'un contact d'établissement
        '  et que la société change ET que la fenetre détail de la société est ouverte ? 
        If frmDetailSociete.DefInstance IsNot Nothing Then
            ' The open company window reloads its main contact only when the company table was
            ' updated and the window is visible.
            If _App_Contact.TableSocieteUpdated Then
                If frmDetailSociete.DefInstance.Visible Then
                    frmDetailSociete.DefInstance.Societe_Externe_Recharger_Contact_Principal()
                End If
            End If
        End If

        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        TopMost = False
        Me.BringToFront()

        Return

    End Sub

    ''' <summary>
    ''' This detaches the deleted contact in the main list and removes it from recents and
    ''' favourites.
    ''' </summary>
    Private Sub Contact_Rafraichir_Liste_Delete(ByVal Id_Contact As Integer)
        ' Rafraichir les valeurs principales contact dans frmMain.gri_ListeContact
        Dim drContact As dsContact1.crmd_contactRow

        TopMost = True
        drContact = ds_ListeContact.crmd_contact.FindByid_contact(Id_Contact)
        If drContact IsNot Nothing Then

            ' Vider les champs lecture seule pour contacts "détachés" 
            With drContact
                ' The row stays in the list, flagged as cancelled and cut off from its company,
                ' establishment and group, so the grid shows it as detached.
                .annule = True
                .id_societe = 0
                .lib_societe = ""
                .id_etablissement = 0
                .lib_etablis = ""
                .principal = False
                'SOC-407
                .principal_etablis = False
                .id_groupe = 0
                .id_type_relation = 0
                .lib_type_relation = ""
                .email_pro = ""          'SOC-263

            End With
            ' AcceptChanges on the whole dataset commits pending changes in every list row, not
            ' just this one.
            ds_ListeContact.AcceptChanges()

        End If

        ' Si le recent existe, le supprimer
        frmMain.DefInstance.Recents_SupprimerElement(eSchemaTable.crmd_contact, Id_Contact)

        ' Si le favori existe, le supprimer
        frmMain.DefInstance.Favoris_SupprimerElement(eSchemaTable.crmd_contact, Id_Contact)

        ' Rafraichir le barre de status
        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        ' Si il y a un détail societe ouvert, le mettre a jour
        TopMost = False
        If frmDetailSociete.DefInstance IsNot Nothing Then
            If frmDetailSociete.DefInstance.Visible Then
                frmDetailSociete.DefInstance.Societe_Externe_Recharger_Contact_Principal()
            End If
        End If
        Me.BringToFront()

        Return

    End Sub

    ''' <summary>
    ''' Only the cancelled flag can be restored here. The company links cleared on deletion are not
    ''' in this dataset.
    ''' </summary>
    Private Sub Contact_Rafraichir_Liste_UnDelete(ByVal Id_Contact As Integer)
        ' Rafraichir les valeurs principales contact dans frmMain.gri_ListeContact
        Dim drContact As dsContact1.crmd_contactRow

        TopMost = True
        drContact = ds_ListeContact.crmd_contact.FindByid_contact(Id_Contact)
        If drContact IsNot Nothing Then
            ' Restaurer à l'affichage direct
            drContact.annule = False
            ' This commits the whole list dataset as well, not only the restored row.
            ds_ListeContact.AcceptChanges()
            ' Note: ne peut pas restaurer l'état via la liste
            '  car n'est pas dans le dataset
        End If

        ' Rafraichir le barre de status
        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        ' mettre a jour Id il s'agit d'un contact d'établissement
        '  etque la société change
        TopMost = False
        If frmDetailSociete.DefInstance IsNot Nothing Then
            If frmDetailSociete.DefInstance.Visible Then
                frmDetailSociete.DefInstance.Societe_Externe_Recharger_Contact_Principal()
            End If
        End If
        Me.BringToFront()

        Return

    End Sub

    Private Sub Recents_New()
        ' Mise à jour de la date de consultation
        Dim drcontact As dsContact1.crmd_contactRow
        Dim Now_datetime As DateTime

        ' One timestamp is used for both the recent entry and the row's consultation date so that
        ' the two match.
        Now_datetime = Now
        drcontact = ds_ListeContact.crmd_contact.FindByid_contact(row_DetailContact.id_contact)

        ' A contact missing from the main list gets no recent entry.
        If drcontact Is Nothing Then Return

        With drcontact
            _App_Recents.Add_Recent(ds_ListeRecents, eSchemaTable.crmd_contact, row_DetailContact.id_contact, Now_datetime)
            .recent = True
            .date_consultation = Now_datetime
            .AcceptChanges()
            frmMain.DefInstance.gri_ListeContact.Refresh()
            Me.BringToFront()
        End With

        Return

    End Sub

    Public Sub Etablis_plug_formulaire_detail()
        ' Créer une instance de la fenêtre de détail, si nécessaire

        If frmDetailEtablis.DefInstance Is Nothing Then
            Dim frmNew As New frmDetailEtablis()
            frmNew.Formulaire_Initialiser(_oBag)
        End If

        With frmDetailEtablis.DefInstance
            ' The establishment window receives no establishment list or company opportunity list
            ' from here, only the shared contact, company and recent lists.
            .ds_ListeEtablis = Nothing
            .ds_ListeContact = Me.ds_ListeContact
            .ds_ListeSociete = Me.ds_ListeSociete
            .ds_ListeRecents = Me.ds_ListeRecents
            .ds_ListeOpport_Soc = Nothing
        End With

        Return

    End Sub

    Public Sub Etablis_show_formulaire_detail()
        ' Afficher le formulaire de détail

        With frmDetailEtablis.DefInstance
            ' A minimized window is restored rather than shown again.
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With

        Return

    End Sub

#End Region

#Region "Affaire_Init"

    Private Sub Opport_Init_Grille()
        ' Configurer la grille de l'onglet Opportunité

        Const NB_COL As Integer = 12
        Dim ts As New DataGridTableStyle()
        ' A VB array bound is the upper index, so this holds 13 columns, 0 to 12, matching the
        ' With blocks below.
        Dim c(NB_COL) As VSDataGridTextBoxColumn
        Dim i As Integer

        For i = 0 To NB_COL
            c(i) = New VSDataGridTextBoxColumn(i)
            AddHandler c(i).CellFormat, AddressOf Opport_Formatter_Cellules
        Next i

        lbl_ts_Opport_Titre.Text = g_Local.GetText("_#0126", "Liste des opportunités du contact")

        gri_ListeOpport.TableStyles.Add(ts)
        With ts
            .GridColumnStyles.AddRange(c)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' The style applies only while this name matches the name of the bound table.
            .MappingName = "crmd_opport_info"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With c(0)
            .HeaderText = ""    'eRow_Status enreg
            .MappingName = "rang"
            .Width = 52
            .ImageList = ima_Led
        End With

        With c(1)
            .HeaderText = "%"
            .MappingName = "probabilite"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = System.Drawing.StringAlignment.Far 'alignement à droite
            .ZeroValue = eTextBoxZero.Display_EmptyString
            .RightUnit = "%"                'conversion unité % (les valeurs en base SOC-152 sont bien des %, pas des entiers)
            .Width = 35
        End With

        With c(2)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_priorite
        End With

        With c(3)
            .HeaderText = g_Local.GetText("_#0128", "Etape de vente")
            .MappingName = "lib_etape_vente"
            .Width = 60
        End With

        With c(4)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 60
            .Autosize = True  'SOC-451
        End With

        ' crmd_affaire_xtnd.id_type_relation
        With c(5)
            .HeaderText = g_Local.GetText("_#0130", "Rel")
            .MappingName = "id_type_relation"
            .Width = 25
            .ImageList = ima_Type_Relation
        End With

        With c(6)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 60
            .Autosize = True  'SOC-451
        End With

        With c(7)
            .HeaderText = g_Local.GetText("_#0165", "Montant")
            .MappingName = "montant"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = System.Drawing.StringAlignment.Far 'alignement à droite
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width = 70
        End With

        ' crmd_affaire_xtnd.montant / 100 * crmd_opport_xtnd.probabilite
        With c(8)
            .HeaderText = g_Local.GetText("_#0131", "Mt pondéré")
            .MappingName = "montant_pondere"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = System.Drawing.StringAlignment.Far 'alignement à droite
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width = 70
        End With

        ' A zero width hides the column, but its value can still be read by index in
        ' Opport_Formatter_Cellules.
        With c(9)   ' Champ technique 'état opport'
            .HeaderText = ""
            .MappingName = "id_etat_opport"
            .Width = 0
        End With

        With c(10)
            .HeaderText = g_Local.GetText("_#0132", "Etat")
            .MappingName = "lib_etat_opport"
            .Width = 60
        End With

        With c(11)
            .HeaderText = g_Local.GetText("_#0133", "Signature")
            .MappingName = "date_sign_prevue"
            .ColumnType = eTextBoxColumnType.DateOnly
            .Width = 70
        End With

        ' This column is hidden as well. Opport_Formatter_Cellules reads values 1 and 2 from
        ' column 12 to choose the text colour.
        With c(12)      ' Champ technique 'termine' 
            .HeaderText = ""
            .MappingName = "retard"
            .Width = 0
        End With

        gri_ListeOpport.CalcAutosize()

    End Sub

    ''' <summary>
    ''' This handler runs for every cell drawn. It sets the row brushes, the status, priority and
    ''' relation icons, and the text colour taken from the values in columns 9 and 12.
    ''' </summary>
    Private Sub Opport_Formatter_Cellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' Sert à définir la couleur de fond des lignes

        gri_ListeOpport.SetRowBrushes(e) 'SOC-451

        Select Case e.Column
            Case 0 ' Image du statut enreg.
                ' The cell value is used directly as the image index, so it must be a valid
                ' position in the column's ImageList.
                e.ImageIndex = CInt(gri_ListeOpport.Item(e.Row, 0))

            Case 2 ' Image de la priorité
                e.ImageIndex = CInt(gri_ListeOpport.Item(e.Row, 2))

            Case 5 ' Image du type de relation
                e.ImageIndex = CInt(gri_ListeOpport.Item(e.Row, 5))

        End Select

        If gri_ListeOpport.Item(e.Row, 9) > 0 Then
            ' Opport de retard
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                 New System.Drawing.SolidBrush(System.Drawing.Color.LightGray), _
                 New System.Drawing.SolidBrush(System.Drawing.Color.Gray))

        ElseIf gri_ListeOpport.Item(e.Row, 12) = 1 Then
            ' Opport en avance
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                 New System.Drawing.SolidBrush(System.Drawing.Color.LightPink), _
                 New System.Drawing.SolidBrush(System.Drawing.Color.Orange))

        ElseIf gri_ListeOpport.Item(e.Row, 12) = 2 Then
            ' Opport fini et en retard 
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, _
                 New System.Drawing.SolidBrush(System.Drawing.Color.LightPink), _
                 New System.Drawing.SolidBrush(System.Drawing.Color.Red))

        End If

    End Sub

    Private Sub Opport_Init_Liste()
        ' Remplir le dataset de la liste principale

        ds_ListeOpport.Clear()

        ' A new view starts with no RowFilter, so the filter must be applied again after each
        ' load.
        dv_ListeOpport = New DataView
        dv_ListeOpport.Table = ds_ListeOpport.crmd_opport_info
        gri_ListeOpport.DataSource = dv_ListeOpport
        gri_ListeOpport.DataMember = ""

    End Sub

    ''' <summary>
    ''' This reads the contact's opportunities into ds_ListeOpport, then marks which of them are
    ''' recent using ds_ListeRecents.
    ''' </summary>
    Private Sub Opport_Charger_Liste()
        ' Remplir le dataset de la liste principale
        ' et mettre à jour certaines valeurs cosmétiques

        Dim App_Recent As New Global.ReflexClient.AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        ' Lecture des données dans le datasource
        _App_Opport.Fill_Xref_Contact(ds_ListeOpport, row_DetailContact.id_contact)

        ' Mettre à jour la colonne recent
        App_Recent.Set_Column_Recent(ds_ListeOpport, ds_ListeRecents)

        ' Replacing the view drops the current filter; callers run Opport_Filtrer_Liste
        ' afterwards, as Opport_Externe_Rafraichir_Liste does.
        dv_ListeOpport = New DataView
        dv_ListeOpport.Table = ds_ListeOpport.crmd_opport_info
        gri_ListeOpport.DataSource = dv_ListeOpport
        gri_ListeOpport.DataMember = ""

    End Sub

#End Region

#Region "Opport_Localisation"

    Private Sub gri_Listeopport_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpport.DoubleClick
        ' Ouvrir la fenetre de saisie lorsque l'utilisateur double-clique sur une ligne de la grille

        Opport_Modifier()

    End Sub

    Private Sub gri_Listeopport_BackgroundDoubleClick() Handles gri_ListeOpport.BackgroundDoubleClick
        ' Ouvrir la fenetre de saisie de note lorsque l'utilisateur double-clique dans la grille vide

        If mnu_NouveauOpport.Enabled Then Opport_Nouveau()

    End Sub

    Private Sub gri_Listeopport_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpport.LeftClick
        ' Créer une tooltip qui affiche le contenu de la colonne, ainsi on peut afficher tout le contenu de certains champs
        ' qui seraient normalement coupés dans la grille.

        ' Vérifier que la cellule contient une valeur
        If IsDBNull(gri_ListeOpport.Item(e.Row, e.Column)) Then Exit Sub

        ' Cette ligne permet d'afficher un tooltip sur toutes les cellules du datagrid
        _ToolTip.SetToolTip(gri_ListeOpport, CStr(gri_ListeOpport.Item(e.Row, e.Column)))

    End Sub

    Private Sub gri_Listeopport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpport.KeyDown

        If e.KeyCode = Keys.Delete Then
            If mnu_SupprimerOpportunite.Enabled Then
                Opport_Supprimer()
            End If
        End If

    End Sub

    Private Sub gri_ListeOpport_SelectionChanged() Handles gri_ListeOpport.SelectionChanged
        ' Lorsque la selection change

        Opport_Comptage_Selection()
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

#End Region

#Region "Opport_Filtres_Tri"

    ' Note: Reprise de l'archi de la nouvelle version 3.x
    '  vui est beaucoup plus rapide, et permet de tout contenir dans le dataset 
    '  ds_ListeAffaires

    Private Sub Opport_Filtrer_Liste()
        ' Purpose : Filtrer la liste des opportunités
        Dim p_rFilter As String = ""
        Dim critOr As String = ""
        Dim critAnd As String = ""
        Dim crit As String = ""

        Cursor.Current = Cursors.WaitCursor

        ' Selection is cleared first because the selected view positions would point at different
        ' rows once the filter changes.
        gri_ListeOpport.UnSelectAllRows()

        'SOC-323
        SqlTools.AddCheckedFilter(crit, critOr, chk_FiltreOpport_Societe.Checked, "id_type_relation", CInt(eSchemaTypeRelation.Client))
        SqlTools.AddCheckedFilter(crit, critOr, chk_FiltreOpport_Part.Checked, "id_type_relation", CInt(eSchemaTypeRelation.Partenaire))
        SqlTools.AddCheckedFilter(crit, critOr, chk_FiltreOpport_Conc.Checked, "id_type_relation", CInt(eSchemaTypeRelation.Concurrent))

        SqlTools.AddAnd(p_rFilter, crit)
        SqlTools.AddAnd(p_rFilter, critOr)

        ' Only rows with a positive opportunity id are ever shown.
        SqlTools.AddAnd(p_rFilter, " id_opport > 0")

        ' Filtrer : affares cloturés ?
        If chk_FiltreOpport_Cloture.Checked = False Then
            ' When closed opportunities are not requested, only those in progress are kept.
            SqlTools.AddAnd(p_rFilter, " id_etat_opport = " & CStr(0))
        End If

        'View filters
        Select Case CShort(cbo_VoirOpport.SelectedValueMember)
            Case _iVoirOpport_Tous
                SqlTools.AddAnd(p_rFilter, " filtre_visible = true")
            Case _iVoirOpport_Equipe
                SqlTools.AddAnd(p_rFilter, " filtre_equipe = true")
            Case _iVoirOpport_Mes
                SqlTools.AddAnd(p_rFilter, " filtre_mes = true")
        End Select

        Try
            ' String comparisons in the filter ignore case.
            dv_ListeOpport.Table.CaseSensitive = False
            dv_ListeOpport.RowFilter = p_rFilter
        Catch ex As Exception
            'vérif du filtre
            dv_ListeOpport.RowFilter = ""
            MsgBox("Interne error !")
        End Try

        Opport_Comptage_Total()
        Formulaire_Rafraichir_Bar_Statut()

        ' Lever 'gri_ListeOpport_SelectionChanged' si au moins une ligne est visible 
        If dv_ListeOpport.Count > 0 Then gri_ListeOpport.Select(0)

        Cursor.Current = Cursors.Default

    End Sub

#End Region

#Region "Opport_Comptage"

    Private Sub Opport_Comptage_Total()
        '-------------------------------------------------------------------------
        ' Purpose : Compter et sommer toutes les lignes affichées
        '                  - Montant total (total final - solde + acompte)
        '                  - Montant pondéré
        '
        '------------------------------------------------------------------------

        If dv_ListeOpport.Count = 0 Then
            ' SUM over zero rows gives DBNull, which CInt cannot convert, so an empty view sets
            ' both totals to zero directly.
            _MtOpport_Total = 0
            _MtOpport_Pondere_Total = 0

        Else
            ' The sums use the view's own RowFilter, so they cover exactly the rows shown. CInt
            ' rounds each sum to a whole number for the integer totals.
            _MtOpport_Total = CInt(ds_ListeOpport.crmd_opport_info.Compute("SUM(montant)", dv_ListeOpport.RowFilter))
            _MtOpport_Pondere_Total = CInt(ds_ListeOpport.crmd_opport_info.Compute("SUM(montant_pondere)", dv_ListeOpport.RowFilter))

        End If

        Return


    End Sub

    ''' <summary>
    ''' The selection totals are rebuilt from zero by walking the selected view rows in grid order.
    ''' </summary>
    Private Sub Opport_Comptage_Selection()
        '-------------------------------------------------------------------------
        ' Purpose : Compter et sommer toutes les lignes sélectionnées
        '                  - Montant total (total final - solde + acompte)
        '                  - Montant pondéré
        '
        '------------------------------------------------------------------------
        Dim drv_Opport As DataRowView
        Dim dr_Opport As dsOpport1.crmd_opport_infoRow
        Dim i As Integer


        _MtOpport_Selection = 0
        _MtOpport_Pondere_Selection = 0

        ' Faire le total 
        i = gri_ListeOpport.GetSelection_FirstRowIndex()
        Do While i > -1
            drv_Opport = dv_ListeOpport.Item(i)
            dr_Opport = CType(drv_Opport.Row, dsOpport1.crmd_opport_infoRow)

            With dr_Opport
                _MtOpport_Selection = _MtOpport_Selection + .montant
                _MtOpport_Pondere_Selection = _MtOpport_Pondere_Selection + .montant_pondere
            End With

            i = gri_ListeOpport.GetSelection_NextRowIndex(i)

        Loop

        Return

    End Sub

#End Region

#Region "Opport_Externes"

    ''' <summary>
    ''' This reloads, filters and totals the opportunity list. It does nothing when no contact is
    ''' loaded or the window is hidden.
    ''' </summary>
    Public Sub Opport_Externe_Rafraichir_Liste(ByVal p_Id_Societe As Integer)
        ' Recharger le détail Contact de l'onglet des opport, lorsqu'une opport a changé

        If row_DetailContact Is Nothing Or Me.Visible = False Then Exit Sub

        ' A company id of -1 reloads the list whatever the contact's company is.
        If p_Id_Societe = row_DetailContact.id_societe Or p_Id_Societe = -1 Then
            Opport_Charger_Liste()
            Opport_Filtrer_Liste()
            Opport_Comptage_Total()
            Formulaire_Rafraichir_Bar_Statut()
        End If

    End Sub

#End Region

#Region "Opport_Communications"

    Private Sub Opport_Nouveau()
        ' Affiche le detail opport pour ajouter une nouvelle opport au contact

        If row_DetailContact.id_societe = 0 Then Exit Sub

        ' Créer une instance de la fenêtre de détail, si nécessaire
        frmMain.DefInstance.Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance
            ' Réinitialiser la navigation
            ._oNavigation.Reset(0)

            ' Forcer une Id Societe / Id. Contact / Id Etablissement 
            ._Id_Societe_Forcee = row_DetailContact.id_societe
            ' A new opportunity is tied to this contact's company, establishment and contact.
            ._Id_Etablis_Force = row_DetailContact.id_etablissement
            ._Id_Contact_Force = row_DetailContact.id_contact

            ' Configurer le formulaire de détail
            If Not .Formulaire_Configurer(eModeSaisie.Creation) Then Exit Sub
        End With

        ' Afficher le formulaire de détail
        frmMain.DefInstance.Opport_show_formulaire_detail()

    End Sub

    Private Sub Opport_Modifier()
        ' Affiche le detail opport choisi 

        ' Créer une instance de la fenêtre de détail, si nécessaire
        frmMain.DefInstance.Opport_plug_formulaire_detail()

        Dim drv As DataRowView
        Dim dr As dsOpport1.crmd_opport_infoRow
        Dim ir As Integer
        Dim nb As Integer
        Dim i As Integer

        ' Liste des éléments sélectionnés dans la grille
        With frmDetailOpport.DefInstance

            ' Rafraichir la navigation 
            nb = gri_ListeOpport.GetSelection_Count()
            If nb = 0 Then Exit Sub

            ' A single selection lets navigation walk the whole visible list, starting from the
            ' current row. A multiple selection walks only the selected rows.
            If nb = 1 Then
                ' 1 ligne 'soc-57'
                nb = dv_ListeOpport.Count
                If nb = 0 Then Exit Sub

                ._oNavigation.Reset(nb)
                ' The starting index is the current view row. Ids are added in view order, so the
                ' position of each id matches its row.
                ._oNavigation.Index = gri_ListeOpport.CurrentRowIndex
                For Each drv In dv_ListeOpport
                    dr = CType(drv.Row, dsOpport1.crmd_opport_infoRow)
                    ._oNavigation.Add(dr.id_opport)
                Next

            Else
                ' Plusieurs lignes
                ._oNavigation.Reset(nb)

                i = gri_ListeOpport.GetSelection_FirstRowIndex()
                Do While i > -1
                    drv = dv_ListeOpport.Item(i)
                    dr = CType(drv.Row, dsOpport1.crmd_opport_infoRow)

                    ir = ._oNavigation.Add(dr.id_opport)
                    ' Add returns the navigation position, and the current row becomes the
                    ' starting point.
                    If i = gri_ListeOpport.CurrentRowIndex Then ._oNavigation.Index = ir

                    i = gri_ListeOpport.GetSelection_NextRowIndex(i)

                Loop

            End If

            ' Forcer une Id Societe / Etablisement / Id. Contact
            ._Id_Societe_Forcee = 0
            ' Forced ids are cleared so that values left from an earlier creation do not carry
            ' into this edit.
            ._Id_Etablis_Force = 0
            ._Id_Contact_Force = 0

            ' Configurer le formulaire de détail
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With

        ' Afficher le formulaire de détail
        frmMain.DefInstance.Opport_show_formulaire_detail()

        Return

    End Sub

    Private Sub Opport_Supprimer()
        ' Basculer le statut enreg d'un élément.
        Dim Dec As Integer = 0 ' Pour ajuster selon le nbr d'éléments déjà supprimés.
        Dim nb As Integer
        Dim i As Integer
        Dim k As Integer
        Dim r(), rs() As Integer
        Dim t() As String

        ' Créer une instance de la fenêtre de détail, si nécessaire
        frmMain.DefInstance.Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance
            ' Rafraichir la navigation 
            nb = gri_ListeOpport.GetSelection_Count()
            If nb = 0 Then Exit Sub

            ' The view positions, ids and titles of all selected rows are saved before the first
            ' deletion. Once a row leaves the view, the grid indexes no longer point at the rows
            ' that were selected.
            ReDim rs(nb - 1)
            ReDim r(nb - 1)
            ReDim t(nb - 1)
            k = -1
            i = gri_ListeOpport.GetSelection_FirstRowIndex()
            Do While i > -1
                With CType(dv_ListeOpport.Item(i).Row, dsOpport1.crmd_opport_infoRow)
                    k = k + 1
                    ' rs holds view positions, while r and t hold the ids and titles passed to the
                    ' deletion.
                    rs(k) = i           'soc-57
                    r(k) = .id_opport
                    t(k) = .objet
                End With
                i = gri_ListeOpport.GetSelection_NextRowIndex(i)
            Loop

            ' Supprimer les éléments
            For k = 0 To nb - 1
                ' Opport_Externe_Supprimer returns True only when the opportunity was deleted, and
                ' only then is its row unselected.
                If .Opport_Externe_Supprimer(r(k), t(k)) Then
                    ' Dec counts the deletions that have succeeded so far. Each one drops a row
                    ' from the view, so the positions saved in rs move down by that count. For
                    ' example, if rows 2, 5 and 7 are selected and all are deleted, the rows
                    ' unselected are 2, 4 and 5. A failed deletion keeps its row and does not
                    ' shift the positions after it.
                    gri_ListeOpport.UnselectRemovedRow(rs(k) - Dec)  'SOC-505
                    Dec = Dec + 1
                End If
            Next

        End With

        Return

    End Sub

#End Region

#Region "Control_Events"

    Private Sub chk_FiltreOpport_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FiltreOpport_Cloture.Click, chk_FiltreOpport_Societe.Click, chk_FiltreOpport_Conc.Click, chk_FiltreOpport_Part.Click
        Opport_Filtrer_Liste()
    End Sub

#Region "Opport_Populate_Controls"

    Private Sub btn_ts_Opport_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Nouveau.Click
        Opport_Nouveau()
    End Sub

    Private Sub btn_ts_Opport_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Modifier.Click
        Opport_Modifier()
    End Sub

    Private Sub btn_ts_Opport_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Supprimer.Click
        Opport_Supprimer()
    End Sub

#End Region

#End Region

End Class
