Imports System.Drawing.Printing
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.Tools
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports System.Threading.Thread
Imports VB = Microsoft.VisualBasic


Partial Public Class frmDetailOpport
	Inherits System.Windows.Forms.Form
	'--------------------------------------------------------------------------------------
	' Listes
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Détail de l'opportunité
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Clôture
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Etape Courante
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Produits et services
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Lignes de données liées au dataset
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Couches applicatives
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Groupe apparenté
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Autres variables globales
	'--------------------------------------------------------------------------------------

	'--------------------------------------------------------------------------------------
	' Contrôles
	'--------------------------------------------------------------------------------------


	'======================================================================
	' PARTIE SAISIE
	'======================================================================

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Saisie_Supprimer
	'	Objet		: Supprime une opportunité
	'	Date		: 06/02/2002
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Function Opport_Saisie_Supprimer() As Boolean

		Dim l_Id_Opport As Integer
		Dim l_MsgBoxPrompt As String
		Dim l_MsgBoxTitle As String
		Dim l_Rep As MsgBoxResult

		l_Id_Opport = row_DetailOpport.id_opport
		l_MsgBoxPrompt = [Global].g_Local.GetText("_#0154", "%1 va être supprimé de la liste des opportunités.", row_DetailOpport.objet) & vbCrLf & [Global].g_Local.GetText("_#0044", "Confirmez-vous ?")
		l_MsgBoxTitle = [Global].g_Local.GetText("_#0155", "Suppression d'une opportunité")

		l_Rep = MsgBox(l_MsgBoxPrompt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, l_MsgBoxTitle)
		If l_Rep = MsgBoxResult.No Then
			Return False
		End If

		' The error is shown inside Opport_Data_Supprimer. On failure the form keeps the current
		' record.
		If Opport_Data_Supprimer(row_DetailOpport.id_opport) = False Then
			Return False
		End If

		' Pending bound edits on the removed record are cancelled, so they are neither saved nor
		' carried into the next load.
		Opport_Saisie_Abandonner()

		' A True result means the navigation still holds a record, which is then loaded; when none
		' is left the window hides.
		If _oNavigation.RemoveCurrentKey() Then
			Opport_Saisie_Charger(False)
		Else
			Me.Hide()
		End If

		Return True

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Saisie_Reactiver
	'	Objet		: Réactiver une opportunité
	'	Date		: 05/09/2005
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Function Opport_Saisie_Reactiver() As Boolean

		' There is no confirmation here, unlike delete. The record is reloaded afterwards, so the
		' form shows the reactivated state.
		If Opport_Data_Reactiver(row_DetailOpport.id_opport) = False Then
			Return False
		End If

		Opport_Saisie_Abandonner()

		Opport_Saisie_Charger(False)

		Return True

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Saisie_Abandonner
	'	Objet		: Procedure d'abandon de la saisie en cours
	'	Date		: 15/01/2002
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Sub Opport_Saisie_Abandonner()

		BindingContext.Item(ds_DetailOpport.crmd_opport_info).CancelCurrentEdit()
		_ModeSaisie = eModeSaisie.Abandon

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Data_Creer
	'	Objet		: Creation d'une nouvelle opportunite
	'	Date		: 06/12/2001
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Function Opport_Data_Creer() As Boolean

		Dim l_MsgBoxPrompt As String
		Dim l_MsgBoxTitle As String

		'Neutraliser la lecture du formulaire
		_FormulaireCharge = False

		'----------------------------------------------------------------------
		'Collecter les écriture annexes
		'----------------------------------------------------------------------
		Opport_Data_Collecter_Cloture()

		'----------------------------------------------------------------------
		'Rajouter la fiche principale
		'----------------------------------------------------------------------
		If _App_Opport.Add_Detail_Opport(ds_DetailOpport) = True Then
			' Accepted right after the insert, so these rows are not sent again as pending changes
			' by a later save.
			ds_DetailOpport.AcceptChanges()
			' Read after the insert because the lookup uses row_DetailOpport.id_opport. The list
			' refresh below reads row_EtapeCourante, so it must come after this. On failure this
			' function has already shown the error and hidden the window.
			If Opport_Data_Lire_Etape_courante() = False Then
				Return False
			End If
			Opport_Rafraichir_Liste_Update()
			_FormulaireCharge = True
			Return True

		Else

			' Afficher le message d'erreur retourné par AppLayer
			l_MsgBoxTitle = [Global].g_Local.GetText("_#0147", "Création d'une opportunité")
			l_MsgBoxPrompt = [Global].g_Local.GetText("_#0058", "Création impossible") & " : " & _App_Opport.ErrorMsg

			MsgBox(l_MsgBoxPrompt, MsgBoxStyle.Critical, l_MsgBoxTitle)

			' Reactiver la lecture du formulaire
			_FormulaireCharge = True
			Return False

		End If

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Data_Modifer
	'	Objet		: Modification d'une opportunité
	'	Date		: 06/12/2001
	'	Modification	:
	'------------------------------------------------------------------------------------------
    Private Function Opport_Data_Modifier() As Boolean

        Dim l_MsgBoxPrompt As String
        Dim l_MsgBoxTitle As String

        'Neutraliser la lecture du formulaire
        _FormulaireCharge = False

        'L'opportunité a changé d'étape ?
        row_DetailOpport.id_etape_courante = row_EtapeCourante.id_etape_vente

        '----------------------------------------------------------------------
        'Collecter les écriture annexes
        '----------------------------------------------------------------------
        Opport_Data_Collecter_Cloture()


        '----------------------------------------------------------------------
        'Mise à jour de la fiche principale
        '----------------------------------------------------------------------
        If _App_Opport.Update_Detail_Opport(ds_DetailOpport) = True Then
            ' Accepted before the list refresh, so the merged copy arrives in the list as
            ' unchanged rows rather than pending edits.
            ds_DetailOpport.AcceptChanges()
            Opport_Rafraichir_Liste_Update()

            ' Reactiver la lecture du formulaire
            _FormulaireCharge = True
            Return True

        Else

            ' Afficher le message d'erreur retourné par AppLayer
            l_MsgBoxTitle = [Global].g_Local.GetText("_#0112", "Modification d'une opportunité")
            l_MsgBoxPrompt = [Global].g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_Opport.ErrorMsg

            MsgBox(l_MsgBoxPrompt, MsgBoxStyle.Critical, l_MsgBoxTitle)

            ' Reactiver la lecture du formulaire
            _FormulaireCharge = True
            Return False

        End If

    End Function
	
	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Data_Lire_Etape_courante
	'	Objet		: Retrouver l'étape courante à ne pas confondre avec la dernière validée
	'	Date		: 06/12/2001
	'	Modification	: 10/08/2005 : Adaptation au nouveau schéma
	'------------------------------------------------------------------------------------------
	Public Function Opport_Data_Lire_Etape_courante() As Boolean

		_App_OpportEtape.Fill_Detail_Etape_courante(ds_EtapeCourante, row_DetailOpport.id_opport)

		' An opportunity without a current stage cannot be shown, so the window is hidden and the
		' caller stops.
		If ds_EtapeCourante.crmd_opport_etape.Rows.Count = 0 Then
			
			MsgBox("Internal Error : 'Etape courante Not Found", MsgBoxStyle.Critical)
			
			If Me.Visible Then
				Me.Hide()
			End If

			Return False

		End If

		' Only the first returned row is used as the current stage.
		row_EtapeCourante = ds_EtapeCourante.crmd_opport_etape(0)

		Return True

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Saisie_Charger_Cloture
	'	Objet		: Charger les controles de la clôture
	'	Date		: 06/12/2001
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Public Function Opport_Saisie_Charger_Cloture() As Boolean

		txt_Etat_Opport.BoxText = [Global].g_AppCache.LibFix_EtatOpport(row_Cloture.id_etat_opport)

		' The control is cleared explicitly for a null date, so it never shows the date of a
		' previously loaded record.
		If row_Cloture.Isdate_clotureNull = True Then
			dat_date_cloture.SetNullDate()
		Else
			dat_date_cloture.BoxDate = row_Cloture.date_cloture
		End If

		' With no reason, the box is emptied rather than looked up.
		If row_Cloture.Isid_motif_clotureNull Then
			txt_Motif_cloture.BoxText = ""
		Else
			txt_Motif_cloture.BoxText = [Global].g_AppCache.Get_Lib_MotifCloture(row_Cloture.id_motif_cloture)
		End If

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Lire_Cloture
	'	Objet		: Lire les données de la clôture
	'	Date		: 06/12/2001
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Public Function Opport_Data_Lire_Cloture() As Boolean

		' A fresh row is built in ds_Cloture, and row 0 is then taken as the closing row.
		_App_Opport.New_Detail_Opport(ds_Cloture)

		row_Cloture = ds_Cloture.crmd_opport_info(0)

		row_Cloture.id_opport = row_DetailOpport.id_opport

		row_Cloture.id_etat_opport = _
			row_DetailOpport.id_etat_opport

		' Date and reason are copied only when the state is above 0; otherwise the closing row
		' keeps what New_Detail_Opport gave it.
		If row_DetailOpport.id_etat_opport > 0 Then
			row_Cloture.date_cloture = row_DetailOpport.date_cloture
			row_Cloture.id_motif_cloture = row_DetailOpport.id_motif_cloture
		End If

		Return True

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Data_Collecter_Cloture
	'	Objet		: Collecter le dataset de la cloture dans le dataset de l'opportunite
	'	Date		: 01/01/2002
	'	Modification	:
	'-----------------------------------------------------------------------------------------
	Private Sub Opport_Data_Collecter_Cloture()

		With row_DetailOpport
			' The state is always copied. The date and reason are copied only when set, so a null
			' on the closing row never clears a value already on the detail row.
			.id_etat_opport = row_Cloture.id_etat_opport
			If row_Cloture.Isdate_clotureNull = False Then .date_cloture = row_Cloture.date_cloture
			If row_Cloture.Isid_motif_clotureNull = False Then .id_motif_cloture = row_Cloture.id_motif_cloture
		End With

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Data_Supprimer
	'	Objet		: Supprimer l'opportunite
	'	Date		: 11/11/2004
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Function Opport_Data_Supprimer(ByVal p_Id_Opport As Integer) As Boolean

		Dim l_MsgBoxPrompt As String
		Dim l_MsgBoxTitle As String

		_FormulaireCharge = False

		'Supprimer l'opportunité
		If _App_Opport.Remove_opport(p_Id_Opport) = False Then
			l_MsgBoxTitle = [Global].g_Local.GetText("_#0155", "Suppression d'une opportunité")
			l_MsgBoxPrompt = [Global].g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_Opport.ErrorMsg

			MsgBox(l_MsgBoxPrompt, MsgBoxStyle.Critical, l_MsgBoxTitle)
			_FormulaireCharge = True
			Return False
		End If

		' The list and other windows are updated only after the removal succeeded.
		Opport_Rafraichir_Liste_Delete(p_Id_Opport)
		_FormulaireCharge = True
		Return True

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Data_Reactiver
	'	Objet		: Réactiver l'opportunite
	'	Date		: 06/09/2005
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Function Opport_Data_Reactiver(ByVal p_Id_Opport As Integer) As Boolean

		Dim l_MsgBoxPrompt As String
		Dim l_MsgBoxTitle As String

		_FormulaireCharge = False

		'Réactiver l'opportunité
		If _App_Opport.UnRemove_opport(p_Id_Opport) = False Then
			l_MsgBoxTitle = [Global].g_Local.GetText("_#0361", "Réactiver une opportunité")
			l_MsgBoxPrompt = [Global].g_Local.GetText("_#0264", "Réactivation impossible") & " : " & _App_Opport.ErrorMsg

			MsgBox(l_MsgBoxPrompt, MsgBoxStyle.Critical, l_MsgBoxTitle)
			_FormulaireCharge = True
			Return False
		End If

		' The detail row is kept in step with the reactivation already done in the data.
		If row_DetailOpport IsNot Nothing Then row_DetailOpport.annule = False

		Opport_Rafraichir_Liste_UnDelete(p_Id_Opport)
		_FormulaireCharge = True
		Return True

	End Function

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Rafraichir_Liste
	'	Objet		: Mettre à jour la liste des opportunités à chaque création ou modification
	'				  d'opportunité
	'	Date		: 09/01/2002
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Sub Opport_Rafraichir_Liste_Update()

		'Verifier l'existance d'une liste
		If ds_ListeOpport Is Nothing Then Return

        ' The window is held on top while the other windows refresh, so their reloads do not cover
        ' it. It is reset and brought to the front at the end.
        Me.TopMost = True

        ' With preserveChanges False, incoming values overwrite the list row. Columns the list
        ' schema lacks are dropped, and the list-only fields are filled by hand below.
        ds_ListeOpport.Merge(ds_DetailOpport, False, MissingSchemaAction.Ignore)

        Dim l_Row As dsOpport1.crmd_opport_infoRow
        ' This is Nothing when the list has no row with this id; then only the other windows are
        ' updated.
        l_Row = ds_ListeOpport.crmd_opport_info.FindByid_opport(row_DetailOpport.id_opport)

        If l_Row IsNot Nothing Then
            With l_Row

                .lib_societe = txt_Lib_Societe.Text

                ' _Groupe must be set before a save reaches this point.
                .id_groupe = CInt(_Groupe.Id)

                .id_etat_opport = row_Cloture.id_etat_opport
                .lib_etat_opport = txt_Etat_Opport.Text

                .probabilite = row_EtapeCourante.probabilite
                ' Integer division puts the probability in bands of ten: 75 gives 7, 100 gives 10,
                ' 9 gives 0.
                .rang = .probabilite \ 10

                .lib_etape_vente = row_EtapeCourante.lib_etape_vente

                .montant_pondere = row_EtapeCourante.montant_pondere

                .lib_commercial = CStr(cbo_Commercial.SelectedDisplayMember)

                ' A null planned signing date on the stage also clears the list's date instead of
                ' leaving the old one.
                If row_EtapeCourante.Isdate_sign_prevueNull = True Then
                    .Setdate_sign_prevueNull()
                Else
                    .date_sign_prevue = row_EtapeCourante.date_sign_prevue
                End If

                ' Réappliquer les filtres de la ligne et accepter
                _App_Opport.Set_Filter_Row(l_Row)

                .AcceptChanges()

            End With
        End If

		'MAJ des  formulaires connexes
        frmMain.DefInstance.Opport_Externe_Rafraichir_Liste(row_DetailOpport.id_opport)
        If Not (frmDetailSociete.DefInstance() Is Nothing) Then
			frmDetailSociete.DefInstance.Opport_Externe_Rafraichir_Liste(row_DetailOpport.id_societe, row_DetailOpport.id_opport)
		End If
		If Not (frmDetailEtablis.DefInstance() Is Nothing) Then
            frmDetailEtablis.DefInstance.Opport_Externe_Rafraichir_Liste(row_DetailOpport.id_societe)
        End If
		If Not (frmDetailGroupe.DefInstance() Is Nothing) Then
			frmDetailGroupe.DefInstance.Opport_Externe_Rafraichir_Liste()
		End If
        If Not (frmDetailContact.DefInstance() Is Nothing) Then
            frmDetailContact.DefInstance.Opport_Externe_Rafraichir_Liste(row_DetailOpport.id_societe)
        End If


        Me.TopMost = False
        Me.BringToFront()

	End Sub

    	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Rafraichir_Liste
	'	Objet		: Mettre à jour la liste des opportunités à chaque suppression
	'				  d'opportunité
	'	Date		: 04/11/2004
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Sub Opport_Rafraichir_Liste_Delete(ByVal p_Id_opport As Integer)

		'Verifier l'existance d'une liste
		If ds_ListeOpport Is Nothing Then Return

        Me.TopMost = True

        Dim l_Row As dsOpport1.crmd_opport_infoRow
        l_Row = ds_ListeOpport.crmd_opport_info.FindByid_opport(p_Id_opport)

        If l_Row IsNot Nothing Then

            ' The list row is flagged annule instead of being removed.
            l_Row.annule = True
            ' This accepts every pending change in the list dataset, not only this row.
            ds_ListeOpport.AcceptChanges()

        End If

    ' The deleted opportunity is dropped from the recent items of the main window.
    frmMain.DefInstance.Recents_SupprimerElement(eSchemaTable.crmd_opport_info, p_Id_opport)

    'MAJ des  formulaires connexes
    frmMain.DefInstance.Opport_Externe_Rafraichir_Liste( -1)
    If Not (frmDetailSociete.DefInstance() Is Nothing) Then
      frmDetailSociete.DefInstance.Opport_Externe_Rafraichir_Liste( -1,  -1)
    End If
    If Not (frmDetailEtablis.DefInstance() Is Nothing) Then
      frmDetailEtablis.DefInstance.Opport_Externe_Rafraichir_Liste( -1)
    End If
    If Not (frmDetailGroupe.DefInstance() Is Nothing) Then
      frmDetailGroupe.DefInstance.Opport_Externe_Rafraichir_Liste()
    End If
    If Not (frmDetailContact.DefInstance() Is Nothing) Then
      frmDetailContact.DefInstance.Opport_Externe_Rafraichir_Liste( -1)
    End If

		' The status bar is refreshed here because the visible count of active records may have
		' changed.
		frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()
		Me.TopMost = False
		Me.BringToFront()

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Rafraichir_Liste
	'	Objet		: Mettre à jour la liste des opportunités à chaque réactivation
	'				  d'opportunité
	'	Date		: 04/11/2004
	'	Modification	:
	'------------------------------------------------------------------------------------------
	Private Sub Opport_Rafraichir_Liste_UnDelete(ByVal p_Id_opport As Integer)

		'Verifier l'existance d'une liste
		If ds_ListeOpport Is Nothing Then Return

        Me.TopMost = True

        Dim l_Row As dsOpport1.crmd_opport_infoRow
        l_Row = ds_ListeOpport.crmd_opport_info.FindByid_opport(p_Id_opport)

        If l_Row IsNot Nothing Then

            l_Row.annule = False
            ds_ListeOpport.AcceptChanges()

        End If

    frmMain.DefInstance.Recents_SupprimerElement(eSchemaTable.crmd_opport_info, p_Id_opport)

    'MAJ des  formulaires connexes
    frmMain.DefInstance.Opport_Externe_Rafraichir_Liste( -1)
    If Not (frmDetailSociete.DefInstance() Is Nothing) Then
      frmDetailSociete.DefInstance.Opport_Externe_Rafraichir_Liste( -1,  -1)
    End If
    If Not (frmDetailEtablis.DefInstance() Is Nothing) Then
      frmDetailEtablis.DefInstance.Opport_Externe_Rafraichir_Liste( -1)
    End If
    If Not (frmDetailGroupe.DefInstance() Is Nothing) Then
      frmDetailGroupe.DefInstance.Opport_Externe_Rafraichir_Liste()
    End If
    If Not (frmDetailContact.DefInstance() Is Nothing) Then
      frmDetailContact.DefInstance.Opport_Externe_Rafraichir_Liste( -1)
    End If

		frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()
		Me.TopMost = False
		Me.BringToFront()

	End Sub


	'======================================================================
	' PARTIE PRODUITS ET SERVICES
	'======================================================================

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Init_Grille
	'	Objet		: Initialise la forme de la grille.
	'	Date		: 24/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Private Sub Opport_prod_Init_Grille()

		Dim l_Styl As New DataGridTableStyle
		' There are five slots, but index 0 stays unused; the columns are 1 to 4.
		Dim l_Col(4) As VSDataGridTextBoxColumn
		Dim l_ColIndex As Integer

		'Enregistrer une procedure de formatage pour les lignes creees
		For l_ColIndex = 1 To 4
			l_Col(l_ColIndex) = New VSDataGridTextBoxColumn(l_ColIndex)
			' Every column shares one formatter, which runs per cell.
			AddHandler l_Col(l_ColIndex).CellFormat, AddressOf Opport_Prod_FormatterCellules
		Next

		lbl_ts_Produit_Titre.Text = [Global].g_Local.GetText("_#0156", "Lignes de produit")

		gri_ListeOpportProd.TableStyles.Add(l_Styl)

		With l_Styl
			.GridColumnStyles.AddRange( _
				New DataGridColumnStyle() {l_Col(1), l_Col(2), l_Col(3), l_Col(4)})
			.GridLineStyle = DataGridLineStyle.None
			.HeaderForeColor = System.Drawing.SystemColors.ControlText
			' Mapping names must match the crmd_opport_prod table and its columns, or the style is
			' not applied.
			.MappingName = "crmd_Opport_prod"
			' The grid is read only, so lines change only through the dialog and the toolbar.
			.ReadOnly = True
			.RowHeadersVisible = False
			.AllowSorting = True
		End With

		'ordre
		With l_Col(1)
			.HeaderText = "#"
			.MappingName = "ordre_interet"
			.Width = 20
		End With

		'lib_produit_serv
		With l_Col(2)
			.HeaderText = [Global].g_Local.GetText("_#0157", "Ligne de Produit")
			.MappingName = "lib_produit_serv"
			.Width = 120
		End With

		'lib_NivInteret
		With l_Col(3)
			.HeaderText = [Global].g_Local.GetText("_#0152", "Niveau d'intérêt")
			.MappingName = "lib_niv_interet"
			.Width = 120
		End With

		'Memo_prod
		With l_Col(4)
			.HeaderText = [Global].g_Local.GetText("_#0158", "Commentaire")
			.MappingName = "memo_prod"
			.Width = 350
		End With

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Init_Liste
	'	Objet		: Initialiser la liste des produits et services
	'	Date		: 24/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Public Sub Opport_Prod_Init_Liste()

		'RAZ du dataset
		ds_ListeOpportProd.Clear()

		'Affecter le dataview à la grille
		dv_ListeOpportProd = New DataView
		' The view is recreated over the cleared table, so the grid shows an empty list.
		dv_ListeOpportProd.Table = ds_ListeOpportProd.crmd_opport_prod
		gri_ListeOpportProd.DataSource = dv_ListeOpportProd
		gri_ListeOpportProd.DataMember = ""

		'Initialiser la grille
		Opport_Prod_Filtrer_Liste()

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Charger_Liste
	'	Objet		: remplir la liste des produits et services pour l'opportunite active
	'	Date		: 24/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Public Sub Opport_Prod_Charger_Liste()

		'Emplir la dataset
		_App_OpportProd.Fill_Liste_opport_prod(ds_ListeOpportProd, row_DetailOpport.id_opport)

		'Affecter le dataview à la grille
		dv_ListeOpportProd = New DataView
		dv_ListeOpportProd.Table = ds_ListeOpportProd.crmd_opport_prod
		gri_ListeOpportProd.DataSource = dv_ListeOpportProd
		gri_ListeOpportProd.DataMember = ""

		'Initialiser la grille
		Opport_Prod_Filtrer_Liste()

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Filtrer_Liste
	'	Objet		: RAZ du filtrage de la grille et assigner le tri sur l 'ordre
	'	Date		: 24/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Private Sub Opport_Prod_Filtrer_Liste()

		'RAZ le filte d'affichage
		dv_ListeOpportProd.RowFilter = ""
		' The grid follows ordre_interet, so view positions match the stored order that the move
		' and add steps depend on.
		dv_ListeOpportProd.Sort = "ordre_interet"

		'Selectionner la premiere ligne (avec affichage de la encadré ) 
		If dv_ListeOpportProd.Count > 0 Then gri_ListeOpportProd.Select(0)

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_FormatterCellules
	'	Objet		: Formatter les cellule des val validé des lignes de données
	'	Date		: 24/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Private Sub Opport_Prod_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

		gri_ListeOpportProd.SetRowBrushes(e)

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: gri_ListeOpportProd_DoubleClick
	'	Objet		: Traiter les clics sur la grille des produits et services
	'	Date		: 24/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Private Sub gri_ListeOpportProd_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpportProd.DoubleClick

		'Modifier la ligne de produit
		Opport_Prod_Modifier()

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: gri_ListeOpportprod_BackgroundDoubleClick
	'	Objet		: Ajouter une ligne de produit
	'	Date		: 15/60/2004
	'	Modification	: 
	'------------------------------------------------------------------------------------------
	Private Sub gri_ListeOpportprod_BackgroundDoubleClick() Handles gri_ListeOpportProd.BackgroundDoubleClick

		' Double-clicking the empty grid adds a line only under the same gate as the toolbar.
		If ts_Produit.Enabled = True Then
			Opport_Prod_Nouveau()
		End If

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: gri_ListeOpportProd_LeftClick
	'	Objet		: Afficher le tooltiptext sur les clicks sur une cellules
	'	Date		: 31/01/2002
	'	Modification	: 
	'------------------------------------------------------------------------------------------
	Private Sub gri_ListeOpportProd_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpportProd.LeftClick

		' Null cells are skipped because CStr throws on DBNull.
		If IsDBNull(gri_ListeOpportProd.Item(e.Row, e.Column)) = False Then
			_ToolTip.SetToolTip(gri_ListeOpportProd, CStr(gri_ListeOpportProd.Item(e.Row, e.Column)))
		End If

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: gri_ListeOpportProd_KeyDown
	'	Objet		: Traiter les interraction avec le clavier
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2001
	'------------------------------------------------------------------------------------------
	Private Sub gri_ListeOpportProd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpportProd.KeyDown

		'Action sur les touches pressees
		If e.KeyCode = Keys.Delete Then
			' The Delete key follows the enabled state of the menu item, so it cannot bypass a
			' disabled delete.
			If mnu_SupprimerProduitService.Enabled = True Then
				Opport_Prod_Supprimer()
			End If
		End If

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Nouveau
	'	Objet		: Ajouter un Produit ou d'un service a l'opportunite active
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Public Sub Opport_Prod_Nouveau()

		Dim l_DialogProduit As New frmDialogOpportProd

		With l_DialogProduit
			._Id_Opport = row_DetailOpport.id_opport
			' 0 marks a line not yet stored.
			._Id_Opport_prod = 0
			' The new line goes after the last one: with 3 lines shown it gets 4.
			._Ordre = dv_ListeOpportProd.Count + 1

			.StartPosition = FormStartPosition.CenterParent
			If .Formulaire_Configurer(eModeSaisie.Creation) Then

				'afficher la feuille
				If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
					' The list is reloaded only when the dialog returns OK. A cancel leaves the
					' grid as it was.
					Opport_Prod_Charger_Liste()
				End If
			End If
			' A form shown with ShowDialog is not disposed on close, so it is released here
			' whatever the result.
			.Dispose()
		End With

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Modifier
	'	Objet		: Modifier un PRODUIT ou d'un service a l'opportunite active
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Public Sub Opport_Prod_Modifier()

		Dim l_Row As DataRowView
		Dim l_RowData As dsOpportProd1.crmd_opport_prodRow
		Dim l_DialogProduit As New frmDialogOpportProd

		' -1 means no row is current, and there is nothing to edit.
		If gri_ListeOpportProd.CurrentRowIndex = -1 Then Exit Sub
		l_Row = dv_ListeOpportProd.Item(gri_ListeOpportProd.CurrentRowIndex)
		l_RowData = CType(l_Row.Row, dsOpportProd1.crmd_opport_prodRow)

		With l_DialogProduit
			._Id_Opport = row_DetailOpport.id_opport
			._Id_Opport_prod = l_RowData.id_opport_prod
			._Ordre = 0

			.StartPosition = FormStartPosition.CenterParent
			If .Formulaire_Configurer(eModeSaisie.Modification) Then

				'afficher la feuille
				If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
					Opport_Prod_Charger_Liste()
				End If
			End If
			.Dispose()
		End With

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Supprimer
	'	Objet		: Supprimer un produit ou service depuis de l'opportunite active
	'	Date		: 01/01/2002
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Public Sub Opport_Prod_Supprimer()

		Dim l_MsgBoxTitle As String
		Dim l_MsgBoxPrompt As String
		Dim l_Rep As MsgBoxResult
		Dim l_Row As DataRowView
		Dim l_RowData As dsOpportProd1.crmd_opport_prodRow

		' -1 means no row is current, and there is nothing to delete.
		If gri_ListeOpportProd.CurrentRowIndex = -1 Then Exit Sub
		l_Row = dv_ListeOpportProd.Item(gri_ListeOpportProd.CurrentRowIndex)
		l_RowData = CType(l_Row.Row, dsOpportProd1.crmd_opport_prodRow)

		l_MsgBoxTitle = [Global].g_Local.GetText("_#0159", "Suppression d'un produit ou service")
		l_MsgBoxPrompt = [Global].g_Local.GetText("_#0160", "%1 va être supprimé de la liste des produits et services.", l_RowData.lib_produit_serv) & vbCrLf & _
										[Global].g_Local.GetText("_#0044", "Confirmez-vous ?")

		l_Rep = MsgBox(l_MsgBoxPrompt, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, l_MsgBoxTitle)
		If l_Rep = MsgBoxResult.No Then
			Exit Sub
		End If

		'Supprimer la ligne
		If _App_OpportProd.Remove_opport_prod(ds_ListeOpportProd, l_RowData.id_opport_prod, l_RowData.ordre_interet) = True Then
			' The list is reloaded from the data layer, so the remaining lines show their orders
			' as stored after the removal.
			Opport_Prod_Charger_Liste()

		Else
			l_MsgBoxTitle = [Global].g_Local.GetText("_#0159", "Suppression d'un produit ou service")
			l_MsgBoxPrompt = [Global].g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_OpportProd.ErrorMsg

			MsgBox(l_MsgBoxPrompt, MsgBoxStyle.Critical, l_MsgBoxTitle)
			Exit Sub
		End If

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: Opport_Prod_Echanger_Ordre
	'	Objet		: Modifier l'ordre des produits et services
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
	Public Sub Opport_Prod_Echanger_Ordre(ByVal p_Descendre As Boolean)

		Dim l_Row As DataRowView
		Dim l_Rowp1 As DataRowView
		Dim l_RowData As dsOpportProd1.crmd_opport_prodRow
		Dim l_RowDatap1 As dsOpportProd1.crmd_opport_prodRow
		Dim l_NewOrdre As Integer
		Dim l_MsgBoxTitle As String
		Dim l_MsgBoxPrompt As String

		'sortie si aucune ligne n'est selectionnee ou tentative de monter la
		'premiere ligne
		If gri_ListeOpportProd.CurrentRowIndex = -1 Then Exit Sub
		' The first line cannot move up and the last cannot move down; with no selection nothing
		' happens.
		If gri_ListeOpportProd.CurrentRowIndex = 0 And p_Descendre = False Then Exit Sub
		If gri_ListeOpportProd.CurrentRowIndex = dv_ListeOpportProd.Count - 1 And p_Descendre = True Then Exit Sub

		'Recuperer la ligne selectionnee
		l_Row = dv_ListeOpportProd.Item(gri_ListeOpportProd.CurrentRowIndex)
		l_RowData = CType(l_Row.Row, dsOpportProd1.crmd_opport_prodRow)

		'Recuperer la ligne suivante pour echanger les ordres
		l_NewOrdre = CInt(IIf(p_Descendre = True, gri_ListeOpportProd.CurrentRowIndex + 1, gri_ListeOpportProd.CurrentRowIndex - 1))
		l_Rowp1 = dv_ListeOpportProd.Item(l_NewOrdre)
		l_RowDatap1 = CType(l_Rowp1.Row, dsOpportProd1.crmd_opport_prodRow)

		'Lancer l'échange des ordres
		If _App_OpportProd.Echanger_Ordre(l_RowData, l_RowDatap1) = True Then

			Opport_Prod_Charger_Liste()
			' Reloading resets the selection to the first row, so the moved line is selected again
			' at its new index.
			gri_ListeOpportProd.Select(l_NewOrdre)

		Else

			l_MsgBoxTitle = [Global].g_Local.GetText("_#0161", "Déplacement d'un produit ou service")
			l_MsgBoxPrompt = [Global].g_Local.GetText("_#0162", "Déplacement impossible") & " : " & _App_OpportProd.ErrorMsg

			MsgBox(l_MsgBoxPrompt, MsgBoxStyle.Critical, l_MsgBoxTitle)
			Exit Sub

		End If

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: btn_ts_Produit_Nouveau_Click
	'	Objet		: Appel du sous menu ajout de produit
	'	Date		: 25/10/2001
	'	Modification	: 01/15/2002
	'------------------------------------------------------------------------------------------
    Private Sub btn_ts_Produit_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Produit_Nouveau.Click

		Opport_Prod_Nouveau()

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: btn_ts_Produit_Modifier_Click
	'	Objet		: Appel du sous menu modifier produit
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
    Private Sub btn_ts_Produit_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Produit_Modifier.Click

		Opport_Prod_Modifier()

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: btn_ts_Produit_Supprimer_Click
	'	Objet		: Appel du sous menu suppresion produit
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
    Private Sub btn_ts_Produit_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Produit_Supprimer.Click

		Opport_Prod_Supprimer()

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: btn_ts_Produit_Monter_Click
	'	Objet		: Appel du sous menu monter produit
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
    Private Sub btn_ts_Produit_Monter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Produit_Monter.Click

		Opport_Prod_Echanger_Ordre(False)

	End Sub

	'------------------------------------------------------------------------------------------
	'	Nom			: btn_ts_Produit_Descendre_Click
	'	Objet		: Appel du sous menu descendre le produit
	'	Date		: 25/10/2001
	'	Modification	: 15/01/2002
	'------------------------------------------------------------------------------------------
    Private Sub btn_ts_Produit_Descendre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Produit_Descendre.Click

		Opport_Prod_Echanger_Ordre(True)

	End Sub

End Class
