' Manages the establishment detail form's saves and its contact and opportunity grids. The create,
' update, delete and reactivate operations call the application layer with the detail dataset or
' an id. On success they push the result into the establishment list dataset when one is loaded,
' then into the recents and the main status bar. On failure they show a localized error. The
' contacts grid is bound to a DataView over ds_ListeContact that is filtered to the current
' establishment's non-cancelled contacts. The opportunities grid is bound to a view over a dataset
' filled by company id. `_FormulaireCharge` is cleared for the length of each save and set back to
' True on every path out.
#Region "Imports"
Imports System.Windows.Forms
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Toolbox
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
#End Region

Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

#Region "Declarations des fonctions de maj en liste"

#Region "Fonctions de mise à jour DataSet + Liste"

#Region "Opérations DB"

    Private Function Etablis_Data_Creer() As Boolean

        ' Cleared while the save runs; both the success and failure branches restore it to True
        ' before the function returns.
        _FormulaireCharge = False

        ' On success, AcceptChanges runs before the list refresh, so the rows merged into
        ' ds_ListeEtablis carry no pending changes.
        If _App_Etablis.Add_Detail_Etablis(ds_DetailEtablis) = True Then
            ds_DetailEtablis.AcceptChanges()
            Etablis_Rafraichir_Liste_Update()

            _FormulaireCharge = True
            Etablis_Data_Creer = True
        Else
            ' The message joins a localized label with the application layer's ErrorMsg; the
            ' dataset keeps its unsaved changes, and False is returned.
            MsgBox(g_Local.GetText("_#0058", "Création impossible") & " : " & _
             _App_Etablis.ErrorMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
             g_Local.GetText("_#0063", "Création d'un établissement"))
            _FormulaireCharge = True
            Etablis_Data_Creer = False
        End If

    End Function

    Private Function Etablis_Data_Modifier() As Boolean

        _FormulaireCharge = False

        ' Follows the same pattern as creation: accept, refresh the list, then restore the flag;
        ' failure leaves the changes pending and returns False.
        If _App_Etablis.Update_Detail_Etablis(ds_DetailEtablis) = True Then
            ds_DetailEtablis.AcceptChanges()
            Etablis_Rafraichir_Liste_Update()
            _FormulaireCharge = True
            Etablis_Data_Modifier = True
        Else
            MsgBox(g_Local.GetText("_#0059", "Modification impossible") & " : " & _
             _App_Etablis.ErrorMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
             g_Local.GetText("_#0064", "Modification d'un établissement"))
            _FormulaireCharge = True
            Etablis_Data_Modifier = False
        End If

    End Function

    Private Function Etablis_Data_Supprimer(ByVal p_Id_Etablissement As Integer) As Boolean

        _FormulaireCharge = False
        ' On success the list row is flagged annule rather than removed, and the item is dropped
        ' from the recents; the detail row itself is left untouched here.
        If _App_Etablis.Remove_Etablis(p_Id_Etablissement) = False Then
            MsgBox(g_Local.GetText("_#0051", "Suppression impossible") & " : " & _
             _App_Etablis.ErrorMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
             g_Local.GetText("_#0050", "Suppression d'un établissement"))
            _FormulaireCharge = True
            Etablis_Data_Supprimer = False
        Else
            Etablis_Rafraichir_Liste_Delete(p_Id_Etablissement)
            _FormulaireCharge = True
            Etablis_Data_Supprimer = True
        End If

    End Function

    Private Function Etablis_Data_Reactiver(ByVal p_Id_Etablissement As Integer) As Boolean

        _FormulaireCharge = False
        If _App_Etablis.UnRemove_Etablis(p_Id_Etablissement) = False Then
            MsgBox(g_Local.GetText("_#0264", "Réactivation impossible") & " : " & _
             _App_Etablis.ErrorMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, _
             g_Local.GetText("_#0350", "Réactivation d'un établissement"))
            _FormulaireCharge = True
            Etablis_Data_Reactiver = False
        Else
            ' row_DetailEtablis can be Nothing, since only the id is needed for the call; when it
            ' is loaded, its annule flag is cleared to match the reactivated record.
            If row_DetailEtablis IsNot Nothing Then
                row_DetailEtablis.annule = False
            End If
            Etablis_Rafraichir_Liste_UnDelete(p_Id_Etablissement)
            _FormulaireCharge = True
            Etablis_Data_Reactiver = True
        End If

    End Function

#End Region

    '-- Sous partie pour les mises à jour
    Private Sub Etablis_Rafraichir_Liste_Update()

        ' With no establishment list dataset there is nothing to merge, and even the status bar
        ' refresh is skipped.
        If ds_ListeEtablis Is Nothing Then
            Exit Sub
        End If

        ' The form is pinned on top while the list and main window update, then unpinned and
        ' brought to the front, so it ends up visible but not permanently topmost.
        Me.TopMost = True

        ' With preserveChanges False, detail values overwrite the matching list rows by primary
        ' key; MissingSchemaAction.Ignore drops detail-only columns instead of extending the list
        ' schema.
        ds_ListeEtablis.Merge(ds_DetailEtablis, False, MissingSchemaAction.Ignore)

        Dim _Ligne As dsEtablissement1.crmd_etablissementRow

        ' This needs row_DetailEtablis to be set; the list row is looked up by primary key so the
        ' display-only columns can be filled in.
        _Ligne = ds_ListeEtablis.crmd_etablissement.FindByid_etablissement(row_DetailEtablis.id_etablissement)

        If _Ligne IsNot Nothing Then
            With _Ligne
                .lib_etablis = row_DetailEtablis.lib_etablis
                .id_type_etablis = row_DetailEtablis.id_type_etablis
                .code_postal = row_DetailEtablis.code_postal
                .ville = row_DetailEtablis.ville
                ' The label columns are not in the detail data, so they are resolved from the type
                ' and geographic sector ids through the cache and the geo layer.
                .lib_type_etablis = g_AppCache.Get_Lib_TypeEtablis(row_DetailEtablis.id_type_etablis)
                .lib_sect_geo = _App_Geo.Get_Lib_SectGeo(row_DetailEtablis.id_sect_geo)
                ' Accepting on the row keeps the list free of pending edits after the manual
                ' assignments.
                .AcceptChanges()
            End With
        End If

        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        Me.TopMost = False
        Me.BringToFront()

    End Sub

    Private Sub Etablis_Rafraichir_Liste_Delete(ByVal p_Id_etablissement As Integer)

        If ds_ListeEtablis Is Nothing Then
            ' The recents entry is removed even when no list is open, which keeps the recents
            ' consistent either way.
            frmMain.DefInstance.Recents_SupprimerElement(eSchemaTable.crmd_etablissement, p_Id_etablissement)
            Exit Sub
        End If

        Me.TopMost = True

        Dim _Ligne As dsEtablissement1.crmd_etablissementRow

        _Ligne = ds_ListeEtablis.crmd_etablissement.FindByid_etablissement(p_Id_etablissement)

        If _Ligne IsNot Nothing Then
            ' The row stays in the list and is only marked as cancelled.
            _Ligne.annule = True
            ds_ListeEtablis.AcceptChanges()
        End If

        ' Recent-item removal is also done in the early exit above when no site list is open.
        frmMain.DefInstance.Recents_SupprimerElement(eSchemaTable.crmd_etablissement, p_Id_etablissement)

        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        Me.TopMost = False
        Me.BringToFront()

    End Sub

    Private Sub Etablis_Rafraichir_Liste_UnDelete(ByVal p_Id_etablissement As Integer)

        If ds_ListeEtablis Is Nothing Then
            Exit Sub
        End If

        Me.TopMost = True

        Dim _Ligne As dsEtablissement1.crmd_etablissementRow

        _Ligne = ds_ListeEtablis.crmd_etablissement.FindByid_etablissement(p_Id_etablissement)

        If _Ligne IsNot Nothing Then
            _Ligne.annule = False
            ds_ListeEtablis.AcceptChanges()
        End If

        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        Me.TopMost = False
        Me.BringToFront()

    End Sub


    Public Sub Etablis_Recharger_Contact_Principal()

        ' The current principal contact is fetched for this establishment. The complement row is
        ' written only when the id differs, so an unchanged contact (say 12 against 12) leaves the
        ' row unmodified.
        Dim sto As claStoElement = _App_Etablis.Get_Contact_Principal(row_DetailEtablis.id_etablissement)
        If row_ComplementEtablis.id_contact_etablis <> sto.Id Then
            row_ComplementEtablis.id_contact_etablis = sto.Id
            row_ComplementEtablis.nom_prenom_contact_etablis = sto.Libelle
        End If

    End Sub

#End Region

#Region "Recents"
    Private Sub Recents_New()
        ' Records this establishment in the recents with the current time as its timestamp.
        _App_Recents.Add_Recent(ds_ListeRecents, eSchemaTable.crmd_etablissement, row_DetailEtablis.id_etablissement, Now)


    End Sub
#End Region

#End Region

#Region "Déclarations contacts"

    '-------------------------------------
    '-- Déclarations des procedures liées à la grille
    Private Sub Contact_Init_Grille()

        Dim _StyleGrille As New DataGridTableStyle
        ' The upper bound 9 gives ten slots; slot 0 is never filled, and both loops start at 1.
        Dim _Col(9) As VSDataGridTextBoxColumn
        Dim _ChampOrigine As Integer

        '-- Déclararation des colonnes
        For _ChampOrigine = 1 To 9
            _Col(_ChampOrigine) = New VSDataGridTextBoxColumn(_ChampOrigine)
            AddHandler _Col(_ChampOrigine).CellFormat, AddressOf Contact_FormatterCellules
        Next

        ' Columns 6 to 9 (principal, principal_etablis, decideur, signataire) are rendered as
        ' booleans.
        For _ChampOrigine = 6 To 9
            _Col(_ChampOrigine).ColumnType = eTextBoxColumnType.Boolean
        Next

        lbl_ts_Contact_Titre.Text = g_Local.GetText("_#0099", "Liste des contacts de l'établissement")

        With gri_ListeContact
            '-- Instancie la grille
            .DataSource = dv_ListeContact
            ' dv_ListeContact is bound here, and Contact_Plug_Liste later rebinds the grid to a
            ' fresh view.
            .DataMember = ""
            '-- Instancie le schéma de la grille
            .TableStyles.Add(_StyleGrille)
        End With

        With _StyleGrille
            '-- Evalue les colonnes à afficher
            .GridColumnStyles.AddRange(New DataGridColumnStyle() _
            {_Col(1), _Col(2), _Col(5), _Col(3), _Col(4), _Col(6), _Col(7), _Col(8), _Col(9)})

            ' Setup the data grid table style
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            ' The style applies only when this name matches the bound table's name.
            .MappingName = "crmd_contact"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True

        End With

        With _Col(1)
            .HeaderText = ""
            .MappingName = "favori"
            .ReadOnly = True
            ' Width 0 hides the column, but it still exists as column 0 so the formatter can read
            ' the favorite flag.
            .Width = 0 ' pour ne pas afficher
        End With

        With _Col(2)
            .HeaderText = g_Local.GetText("_#0025", "Nom, prénom")
            .MappingName = "nom_prenom_contact"
            .ReadOnly = True
            .Width = 160
        End With

        With _Col(5)
            .HeaderText = g_Local.GetText("_#0052", "Civilité")
            .MappingName = "lib_civilite"
            .ReadOnly = True
            .Width = 50
        End With

        With _Col(3)
            .HeaderText = g_Local.GetText("_#0028", "Titre")
            .MappingName = "lib_titre"
            .ReadOnly = True
            .Width = 100
        End With

        With _Col(4)
            .HeaderText = g_Local.GetText("_#0030", "Téléphone")
            .MappingName = "telephone_1"
            .ReadOnly = True
            .Width = 100
        End With

        With _Col(6)
            .HeaderText = g_Local.GetText("_#0053", "Ppal Soc.")
            .MappingName = "principal"
            .ReadOnly = True
            .Width = 50
        End With

        With _Col(7)
            .HeaderText = g_Local.GetText("_#0054", "Ppal Etab.")
            .MappingName = "principal_etablis"
            .ReadOnly = True
            .Width = 50
        End With

        With _Col(8)
            .HeaderText = g_Local.GetText("_#0055", "Déci")
            .MappingName = "decideur"
            .ReadOnly = True
            .Width = 32
        End With

        With _Col(9)
            .HeaderText = g_Local.GetText("_#0056", "Sign")
            .MappingName = "signataire"
            .ReadOnly = True
            .Width = 32
        End With


    End Sub

    Public Sub Contact_Plug_Liste()

        ' The new view is neither filtered nor sorted; Contact_Filtrer_Liste must run afterwards
        ' to restrict it to this establishment.
        dv_ListeContact = New DataView()
        dv_ListeContact.Table = ds_ListeContact.crmd_contact

        With gri_ListeContact
            .DataSource = dv_ListeContact
            .DataMember = ""
        End With
    End Sub

    Private Sub Contact_Filtrer_Liste()

        ' The filter is built by concatenation; establishment 42 gives "id_etablissement = 42 and
        ' annule = 0 ", which keeps only that establishment's non-cancelled contacts, sorted by
        ' name.
        dv_ListeContact.RowFilter = "id_etablissement = " & row_DetailEtablis.id_etablissement & " and annule = 0 "
        dv_ListeContact.Sort = "nom_prenom_contact"

        ' The first row is selected only when the view is not empty; an empty view leaves the grid
        ' without a selection.
        If dv_ListeContact.Count > 0 Then
            gri_ListeContact.Select(0)
        End If

        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    Private Sub Contact_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        ' The default row brushes are applied first, then favorite rows (column 0 True) get blue
        ' text unless selected, so selected rows keep the selection colours.
        gri_ListeContact.SetRowBrushes(e)

        If gri_ListeContact(e.Row, 0) = True And Not e.RowState = eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If

    End Sub

    Private Sub btn_ts_Contact_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btn_ts_Contact_Nouveau.Click

        ' The new contact is created by the main form, preset with the company, establishment and
        ' country of the current detail.
        frmMain.DefInstance.Contact_Nouveau(row_DetailEtablis.id_societe, row_DetailEtablis.id_etablissement, row_DetailEtablis.cod_pays)

    End Sub

    Private Sub btn_ts_Contact_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btn_ts_Contact_Modifier.Click

        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)

    End Sub

    Private Sub btn_ts_Contact_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btn_ts_Contact_Supprimer.Click

        frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)

    End Sub

    Private Sub btn_ts_Contact_Favoris_Ajouter_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btn_ts_Contact_Favoris_Ajouter.Click

        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, True)

    End Sub

    Private Sub btn_ts_Contact_Favoris_Retirer_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btn_ts_Contact_Favoris_Retirer.Click

        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, False)

    End Sub

    Private Sub gri_ListeContact_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
        Handles gri_ListeContact.DoubleClick

        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)

    End Sub

    Private Sub gri_Listecontact_BackgroundDoubleClick() _
        Handles gri_ListeContact.BackgroundDoubleClick

        ' A background double-click obeys the same enabled state as the menu item, so it cannot
        ' bypass a disabled command.
        If mnu_NouveauContact.Enabled _
        Then
            frmMain.DefInstance.Contact_Nouveau(row_DetailEtablis.id_societe, row_DetailEtablis.id_etablissement, row_DetailEtablis.cod_pays)
        End If

    End Sub

    Private Sub gri_ListeContact_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
        Handles gri_ListeContact.LeftClick

        ' DBNull cells are skipped because CStr on DBNull would throw.
        If Not IsDBNull(gri_ListeContact.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeContact, CStr(gri_ListeContact(e.Row, e.Column)))
        End If

    End Sub

    Private Sub gri_ListeContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles gri_ListeContact.KeyDown

        ' The Delete key acts only while the delete menu item is enabled.
        If e.KeyCode = Keys.Delete AndAlso _
        mnu_SupprimerContact.Enabled Then
            frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
        End If

    End Sub

#End Region

#Region "deportation Opportunites"

    '-------------------------------------
    '-- Déclarations des procedures liées à la grille
    Private Sub Opport_Init_Grille()

        Dim _StyleGrille As New DataGridTableStyle
        ' The upper bound 10 gives eleven columns, all used, and the whole array is added in index
        ' order, so each grid column index equals its array index.
        Dim _Col(10) As VSDataGridTextBoxColumn
        Dim _ChampOrigine As Integer

        '-- Déclararation des colonnes
        For _ChampOrigine = 0 To 10
            _Col(_ChampOrigine) = New VSDataGridTextBoxColumn(_ChampOrigine)
            AddHandler _Col(_ChampOrigine).CellFormat, AddressOf Opport_Formatter_Cellules
        Next

        lbl_ts_Opport_Titre.Text = g_Local.GetText("_#0134", "Liste des opportunités de l'établissement")

        gri_ListeOpport.TableStyles.Add(_StyleGrille)

        With _StyleGrille
            '-- Evalue les colonnes à afficher
            .GridColumnStyles.AddRange(DirectCast(_Col, DataGridColumnStyle()))

            .GridLineStyle = DataGridLineStyle.None

            .HeaderForeColor = SystemColors.ControlText
            ' The name must match the opportunity table for the style to apply.
            .MappingName = "crmd_opport_info"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True

        End With

        With _Col(0)
            .HeaderText = ""
            .MappingName = "rang"
            .Width = 52
            ' The rang value selects an image from ima_Led in the formatter.
            .ImageList = ima_Led
        End With

        With _Col(1)
            .HeaderText = "%"
            .MappingName = "probabilite"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            ' A probability of zero is shown as an empty cell instead of "0%".
            .ZeroValue = eTextBoxZero.Display_EmptyString
            .RightUnit = "%"
            .Width = 35
        End With

        With _Col(2)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_priorite
        End With


        With _Col(3)
            .HeaderText = g_Local.GetText("_#0128", "Etape de vente")
            .MappingName = "lib_etape_vente"
            .Width = 60
        End With

        With _Col(4)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 60
            .Autosize = True
        End With

        With _Col(5)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 60
            .Autosize = True
        End With

        With _Col(6)
            .HeaderText = g_Local.GetText("_#0165", "Montant")
            .MappingName = "montant"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width = 70
        End With

        With _Col(7)
            .HeaderText = g_Local.GetText("_#0131", "Mt pondéré")
            .MappingName = "montant_pondere"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width = 70
        End With

        With _Col(8)
            .HeaderText = ""
            .MappingName = "id_etat_opport"
            ' This column is hidden, but the formatter still reads it as column 8 to grey out
            ' rows.
            .Width = 0
        End With

        With _Col(9)
            .HeaderText = g_Local.GetText("_#0132", "Etat")
            .MappingName = "lib_etat_opport"
            .Width = 60
        End With

        With _Col(10)
            .HeaderText = g_Local.GetText("_#0133", "Signature")
            .MappingName = "date_sign_prevue"
            .ColumnType = eTextBoxColumnType.DateOnly
            .Width = 70
        End With

        ' This runs after every width is set, so the Autosize columns (objet, lib_societe) are
        ' sized against their final neighbours.
        gri_ListeOpport.CalcAutosize()

    End Sub

    Private Sub Opport_Formatter_Cellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_ListeOpport.SetRowBrushes(e)

        Select Case e.Column

            Case 0
                ' The cell value is used directly as the image index, so rang and id_priorite must
                ' be integers within their image lists.
                e.ImageIndex = CInt(gri_ListeOpport(e.Row, 0))
            Case 2
                e.ImageIndex = CInt(gri_ListeOpport(e.Row, 2))
        End Select

        ' Any id_etat_opport above zero greys the row, light grey when selected; 0 keeps the
        ' normal brushes and 3 turns the row grey.
        If gri_ListeOpport(e.Row, 8) > 0 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightGray, Brushes.Gray)
        End If

    End Sub

    Private Sub Opport_Init_Liste()

        '-- Instancie le dataset
        ds_ListeOpport_Soc = New dsOpport1

        '-- Instancie la liste et l'affecte à la grille.
        dv_ListeOpport = New DataView()
        dv_ListeOpport.Table = ds_ListeOpport_Soc.crmd_opport_info

        With gri_ListeOpport
            .DataSource = dv_ListeOpport
            .DataMember = ""
        End With

    End Sub

    Private Sub Opport_Charger_Liste()

        ' Each load builds a new dataset holding the opportunities of the establishment's company,
        ' not just this establishment, then marks recent items against ds_ListeRecents and rebinds
        ' through a new view.
        Dim _AppRecents As New claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        ds_ListeOpport_Soc = New dsOpport1
        _App_Opport.Fill_Xref_Societe(ds_ListeOpport_Soc, row_DetailEtablis.id_societe)
        _AppRecents.Set_Column_Recent(ds_ListeOpport_Soc, ds_ListeRecents)

        dv_ListeOpport = New DataView()
        dv_ListeOpport.Table = ds_ListeOpport_Soc.crmd_opport_info

        With gri_ListeOpport
            .DataSource = dv_ListeOpport
            .DataMember = ""
        End With


    End Sub

    Public Sub Opport_Plug_Liste()

        ' The grid is rebound to the existing ds_ListeOpport_Soc without refilling it.
        dv_ListeOpport = New DataView()
        dv_ListeOpport.Table = ds_ListeOpport_Soc.crmd_opport_info

        With gri_ListeOpport
            .DataSource = dv_ListeOpport
            .DataMember = ""
        End With

    End Sub

    Private Sub gri_Listeopport_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListeOpport.DoubleClick

        ' A row double-click opens the modify path, while a background double-click creates only
        ' when the menu item allows it.
        Opport_Modifier()

    End Sub

    Private Sub gri_Listeopport_BackgroundDoubleClick() _
        Handles gri_ListeOpport.BackgroundDoubleClick

        If mnu_NouveauOpportunite.Enabled _
        Then
            Opport_Nouveau()
        End If

    End Sub

#End Region

End Class
