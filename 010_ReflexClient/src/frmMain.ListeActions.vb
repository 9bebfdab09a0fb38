' Builds and drives the action lists of the main form: one general grid and two home-page grids
' (in progress and to do). Action_InitGrille lays out the general grid's nineteen columns, and
' Action_FormatterCellules turns their values into icons and late-action colours. The load methods
' fill a typed dataset through claAppAction and bind a fresh DataView to each grid.
' Action_Filtrer_Liste can only run after Action_Charger_Liste_General has created
' dv_ListeAction_General; it then rebuilds that view's RowFilter from the form's search box, check
' boxes, dates and combos. The grid event handlers route double-clicks, clicks and the Delete key
' to the shared action commands.
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Color
Imports CalreVo.Kernel
Imports CalreVo.Kernel.SqlTools
Imports CalreVo.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region " Grille "

	''' <summary>
	''' The position of each column in the style must match the column numbers tested in
	''' Action_FormatterCellules, because the formatter identifies columns only by their index.
	''' </summary>
	Private Sub Action_InitGrille()
		' Initialisation de la Grille

		Dim oTS As New System.Windows.Forms.DataGridTableStyle
		' Declared with upper bound 19, so slots 1 to 19 hold the columns and slot 0 is never
		' filled or added.
		Dim oVSTextCol(19) As VSDataGridTextBoxColumn
		Dim n As Integer

		For n = 1 To 19
			oVSTextCol(n) = New VSDataGridTextBoxColumn(n)
			' Every column raises CellFormat through the same handler, which branches on e.Column
			' to decide what to draw.
			AddHandler oVSTextCol(n).CellFormat, AddressOf Action_FormatterCellules
		Next n

		' Grille de la liste
		With gri_ListeAction
			.CaptionText = g_Local.GetText("_#0336", "Liste des actions")
			' The style is added to the grid before its columns and properties are filled in; it
			' is configured through the same reference afterwards.
			.TableStyles.Add(oTS)
		End With

		With oTS
			' Ajouter les colonnes
			.GridColumnStyles.AddRange( _
			 New DataGridColumnStyle() {oVSTextCol(1), oVSTextCol(2), oVSTextCol(3), oVSTextCol(4), oVSTextCol(5), oVSTextCol(6), oVSTextCol(7), oVSTextCol(8), oVSTextCol(9), oVSTextCol(10)})

			.GridColumnStyles.AddRange( _
			 New DataGridColumnStyle() {oVSTextCol(11), oVSTextCol(12), oVSTextCol(13), oVSTextCol(14), oVSTextCol(15), oVSTextCol(16), oVSTextCol(17), oVSTextCol(18), oVSTextCol(19)})

			' Remplir les propriétés
			.GridLineStyle = DataGridLineStyle.None
			.HeaderForeColor = System.Drawing.SystemColors.ControlText
			' Links the style to the bound table by name; if the name doesn't match the table
			' behind the DataView, these columns and formats are not applied.
			.MappingName = "crmd_Action"
			.ReadOnly = True
			.RowHeadersVisible = False
			.AllowSorting = True
		End With

		' Recu
		With oVSTextCol(1)
			.HeaderText = ""
			.MappingName = "recu"
			.Width = 20
			' This column shows only an icon from ima_SensAction, chosen by the formatter from the
			' boolean value; the raw value is never shown as text.
			.ImageList = Me.ima_SensAction
		End With

		' Type de famille activité
		With oVSTextCol(2)
			.HeaderText = ""
			.MappingName = "id_famille_action"
			.Width = 20
			.ImageList = Me.ima_FamilleAction
		End With

		' Recu_2
		With oVSTextCol(3)
			.HeaderText = ""
			.MappingName = "recu_2"
			.Width = 20
			' Shares the ima_SensAction image list with column 1, but the formatter uses the
			' opposite test and a different image index.
			.ImageList = Me.ima_SensAction
		End With

		' Priorité
		With oVSTextCol(4)
			.HeaderText = g_Local.GetText("_#0127", "Pri")
			.MappingName = "id_priorite"
			.Width = 20
			.ImageList = ima_Priorite
		End With

		' Libellé du type
		With oVSTextCol(5)
			.HeaderText = g_Local.GetText("_#0252", "Action")
			.MappingName = "lib_type_action"
			.Width = 100
			.Autosize = True
		End With

		' Libellé de l'état
		With oVSTextCol(6)
			.HeaderText = g_Local.GetText("_#0337", "Eta")
			.MappingName = "id_etat_action"
			.Width = 20
			.ImageList = ima_EtatAction
		End With

		' Libellé société
		With oVSTextCol(7)
			.HeaderText = g_Local.GetText("_#0026", "Société")
			.MappingName = "lib_societe"
			.Width = 100
		End With

		' Objet
		With oVSTextCol(8)
			.HeaderText = g_Local.GetText("_#0129", "Objet")
			.MappingName = "objet"
			.Width = 140
			.Autosize = True
		End With

		' Opportunité
		With oVSTextCol(9)
			.HeaderText = g_Local.GetText("_#0125", "Opportunité")
			.MappingName = "objet_opport"
			.Width = 140
		End With

		' Action_date
		With oVSTextCol(10)
			.HeaderText = g_Local.GetText("_#0338", "A faire le")
			.MappingName = "date_action"
			.Width = 80
			.ColumnType = eTextBoxColumnType.DateTime
			' The "ddd" part appends the abbreviated day name to the short day/month/year date.
			.Format = "dd/MM/yy ddd"
		End With

		' Echéance date
		With oVSTextCol(11)
			.HeaderText = g_Local.GetText("_#0339", "Echéance le")
			.MappingName = "date_echeance"
			.Width = 80
			.ColumnType = eTextBoxColumnType.DateTime
			.Format = "dd/MM/yy ddd"
		End With

		' Libellé user à faire
		With oVSTextCol(12)
			.HeaderText = g_Local.GetText("_#0340", "A faire par")
			.MappingName = "lib_user_action"
			.Width = 80
		End With

		' Categorie
		With oVSTextCol(13)
			.HeaderText = g_Local.GetText("_#0341", "Categorie")
			.MappingName = "categorie"
			.Width = 80
		End With

		' Sous categorie
		With oVSTextCol(14)
			.HeaderText = g_Local.GetText("_#0342", "Sous categorie")
			.MappingName = "sous_categorie"
			.Width = 80
		End With

		' Date de creation
		With oVSTextCol(15)
			.HeaderText = g_Local.GetText("_#0274", "Créée le")
			.MappingName = "date_creation"
			.Width = 80
			.ColumnType = eTextBoxColumnType.DateTime
			.Format = "dd/MM/yy ddd"
		End With

		' Créée par
		With oVSTextCol(16)
			.HeaderText = g_Local.GetText("_#0275", "Créée par")
			.MappingName = "lib_user_creation"
			.Width = 80
		End With

		' Action_date_cloture
		With oVSTextCol(17)
			.HeaderText = g_Local.GetText("_#0343", "Cloturée le")
			.MappingName = "date_cloture"
			.Width = 80
			.ColumnType = eTextBoxColumnType.DateTime
			.Format = "dd/MM/yy ddd"
		End With

		' Cloturé par
		With oVSTextCol(18)
			.HeaderText = g_Local.GetText("_#0344", "Cloturée par")
			.MappingName = "lib_user_cloture"
			.Width = 80
		End With

		' Retard 
		With oVSTextCol(19)
			.HeaderText = ""
			.MappingName = "retard"
			' Zero width keeps "retard" bound but invisible, so the formatter can still read it as
			' cell 18 to colour late rows.
			.Width = 0
		End With
		' Called once every column has its width and Autosize flag, so the sizing works from the
		' final layout.
		gri_ListeAction.CalcAutosize()
	End Sub

    ''' <summary>
    ''' Cell reads use zero-based positions while e.Column is compared with one-based values, so
    ''' Item(e.Row, k) is the value behind column k + 1. Example: for e.Column 2, Item(e.Row, 1) is
    ''' id_famille_action; a family of 3 gives image index 2.
    ''' </summary>
    Private Sub Action_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' Définir le brush par défaut et but de la ligne
        gri_ListeAction.SetRowBrushes(e)

        ' Recu
        If e.Column = 1 Then
            ' Only a True value sets an image; otherwise ImageIndex keeps whatever it already
            ' held, so the cell shows no chosen icon.
            If gri_ListeAction.Item(e.Row, 0) = True Then : e.ImageIndex = 0
            End If

            ' Activité
        ElseIf e.Column = 2 Then
            ' Family ids start at 1 and image indexes at 0, hence the minus one.
            e.ImageIndex = CInt(gri_ListeAction.Item(e.Row, 1) - 1)

            ' Recu_2
        ElseIf e.Column = 3 Then
            If gri_ListeAction.Item(e.Row, 2) = False Then : e.ImageIndex = 1
            End If

            ' Priorité
        ElseIf e.Column = 4 Then
            ' Priority and state (below) are used directly as image indexes, so their values must
            ' stay within the size of ima_Priorite and ima_EtatAction.
            e.ImageIndex = CInt(gri_ListeAction.Item(e.Row, 3))

            ' Etat action
        ElseIf e.Column = 6 Then
            e.ImageIndex = CInt(gri_ListeAction.Item(e.Row, 5))
        End If

        ' Mettre en rouge si retard
        If gri_ListeAction.Item(e.Row, 18) = 1 Then
            ' Runs after SetRowBrushes so the late colour overrides the default foreground. Retard
            ' 1 gives orange and 2 or more gives red; a selected row uses light pink in both
            ' cases, presumably to stay readable on the selection colour.
            e.ForeBrush = VB.IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, Brushes.Orange)
        ElseIf gri_ListeAction.Item(e.Row, 18) >= 2 Then
            e.ForeBrush = VB.IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, Brushes.Red)
        End If
    End Sub

    ''' <summary>
    ''' Both home-page grids are filled from the same dataset for the current user.
    ''' </summary>
    Public Sub Action_Charger_Liste_Accueil()
        Dim oAction As New claAppAction(_oBag, eSchemaContexteAction.utilisateur)

        ' Each grid is unbound before the dataset is refilled, so neither grid is still attached
        ' to it while its rows change.
        gri_ListeAction_EnCours.DataSource = Nothing
        gri_ListeAction_AFaire.DataSource = Nothing

        gri_ListeAction_EnCours.DataMember = ""
        gri_ListeAction_AFaire.DataMember = ""

        ' Filled with the user's id and the "utilisateur" context, unlike the general list, which
        ' uses id 0 and the "outsider" context.
        oAction.Fill_Liste_Action(ds_ListeAction_Accueil, g_WinUser.ID_User)

        ' --> EnCours
        dv_ListeAction_Accueil_EnCours = New DataView
        ' Two separate DataViews over one table let each grid filter and sort on its own; no
        ' filter is set here.
        dv_ListeAction_Accueil_EnCours.Table = ds_ListeAction_Accueil.crmd_action
        gri_ListeAction_EnCours.DataSource = dv_ListeAction_Accueil_EnCours

        ' --> AFaire
        dv_ListeAction_Accueil_AFaire = New DataView
        dv_ListeAction_Accueil_AFaire.Table = ds_ListeAction_Accueil.crmd_action
        gri_ListeAction_AFaire.DataSource = dv_ListeAction_Accueil_AFaire
    End Sub

    ''' <summary>
    ''' Each load creates a new dataset and DataView; the filter that Action_Filtrer_Liste applies
    ''' sits on that view, so it has to be applied again after a reload.
    ''' </summary>
    Public Sub Action_Charger_Liste_General()
        ' Charge la liste en paramètre
		Dim oAction As claAppAction
        Dim dtmDateActionMini As DateTime

        gri_ListeAction.DataSource = Nothing
        gri_ListeAction.DataMember = ""

		ds_ListeAction_General = New StorageArea.dsAction1()
		oAction = New claAppAction(_oBag, eSchemaContexteAction.outsider)
        With oAction
            ' The window extends one day past the user's preference. Example: with
            ' Pref_Action_NbJoursListe = 30, the lower bound is Today minus 31 days.
            dtmDateActionMini = Today.AddDays(-g_WinUser.Pref_Action_NbJoursListe - 1)
            .Fill_Liste_Action(ds_ListeAction_General, 0, dtmDateActionMini)
        End With

        dv_ListeAction_General = New DataView
        dv_ListeAction_General.Table = ds_ListeAction_General.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction_General
    End Sub

    Private Sub gri_ListeAction_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.DoubleClick
        Action_Modifier(gri_ListeAction)
    End Sub

    Private Sub gri_ListeAction_EnCours_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction_EnCours.DoubleClick
        Action_Modifier(gri_ListeAction_EnCours)
    End Sub

    Private Sub gri_ListeAction_AFaire_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction_AFaire.DoubleClick
        Action_Modifier(gri_ListeAction_AFaire)
    End Sub

    Private Sub gri_ListeAction_BackgroundDoubleClick() Handles gri_ListeAction.BackgroundDoubleClick
        If mnu_NouveauAction.Enabled Then
			' Uses the four-argument overload, which passes no action date, whereas the two
			' home-page grids below supply one.
			Action_Nouveau(0, 0, 0, 0)
        End If
    End Sub

    Private Sub gri_ListeAction_EnCours_BackgroundDoubleClick() Handles gri_ListeAction_EnCours.BackgroundDoubleClick
        If mnu_NouveauAction.Enabled Then
            ' Action non faite et date_action la veille
			Action_Nouveau(0, 0, 0, 0, Today.AddDays(-1))
        End If
    End Sub

    Private Sub gri_ListeAction_AFaire_BackgroundDoubleClick() Handles gri_ListeAction_AFaire.BackgroundDoubleClick
        If mnu_NouveauAction.Enabled Then
            ' Action non faite et date_action aujourdhui
			Action_Nouveau(0, 0, 0, 0, Today)
        End If
    End Sub

    Private Sub gri_ListeAction_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.LeftClick
        ' DBNull cells are skipped so CStr cannot fail on them; the tooltip then keeps its
        ' previous text.
        If Not IsDBNull(gri_ListeAction.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeAction, CStr(gri_ListeAction.Item(e.Row, e.Column)))
        End If
    End Sub

    Private Sub gri_ListeAction_EnCours_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction_EnCours.LeftClick
        If Not IsDBNull(gri_ListeAction_EnCours.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeAction_EnCours, CStr(gri_ListeAction_EnCours.Item(e.Row, e.Column)))
        End If
    End Sub

    Private Sub gri_ListeAction_AFaire_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction_AFaire.LeftClick
        If Not IsDBNull(gri_ListeAction_AFaire.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeAction_AFaire, CStr(gri_ListeAction_AFaire.Item(e.Row, e.Column)))
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Delete follows the same enabled state as the delete menu item, so the key cannot delete when
    ''' the menu cannot.
    ''' </summary>
    Private Sub gri_ListeAction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeAction.KeyDown
        If e.KeyCode = Keys.Delete Then
            If mnu_SupprimerAction.Enabled = True Then
                Action_Supprimer(gri_ListeAction)
            End If
        End If
    End Sub

	''' <summary>
	''' Assembles a DataView RowFilter expression from every filter control, then sorts the view and
	''' refreshes the counters, menus and status bar.
	''' </summary>
	Private Sub Action_Filtrer_Liste()
		Dim bOK As Boolean
		Dim sFiltre As String = ""
		' Slot 1 collects the state check boxes and slot 2 the family check boxes; slot 0 is never
		' filled but is still passed to addAnd by the loop below.
		Dim sFiltreEtat() As String = {"", "", ""}
		Dim sLibFiltreEtat() As String = {"", "", ""}
		Dim sWhereUser As String = ""
		Dim n As Integer

		Cursor.Current = Cursors.WaitCursor
		gri_ListeAction.UnSelectAllRows()

		' Prepares the search text whose Ref_Exactly value feeds the "starts with" filters on the
		' four text columns.
		bOK = _oSoundex.InitSearchRank(txt_RechercherAction.BoxText)

		addCheckedFilter(sFiltreEtat(1), sLibFiltreEtat(1), chk_FiltreAction_Etat0.Checked, "id_etat_action", 0)
		addCheckedFilter(sFiltreEtat(1), sLibFiltreEtat(1), chk_FiltreAction_Etat1.Checked, "id_etat_action", 1)
		addCheckedFilter(sFiltreEtat(1), sLibFiltreEtat(1), chk_FiltreAction_Etat2.Checked, "id_etat_action", 2)
		addCheckedFilter(sFiltreEtat(1), sLibFiltreEtat(1), chk_FiltreAction_Etat3.Checked, "id_etat_action", 3)

		addCheckedFilter(sFiltreEtat(2), sLibFiltreEtat(2), chk_FiltreAction_Famille1.Checked, "id_famille_action", 1)
		addCheckedFilter(sFiltreEtat(2), sLibFiltreEtat(2), chk_FiltreAction_Famille2.Checked, "id_famille_action", 2)
		addCheckedFilter(sFiltreEtat(2), sLibFiltreEtat(2), chk_FiltreAction_Famille3.Checked, "id_famille_action", 3)
		addCheckedFilter(sFiltreEtat(2), sLibFiltreEtat(2), chk_FiltreAction_Famille4.Checked, "id_famille_action", 4)
		addCheckedFilter(sFiltreEtat(2), sLibFiltreEtat(2), chk_FiltreAction_Famille5.Checked, "id_famille_action", 5)
		addCheckedFilter(sFiltreEtat(2), sLibFiltreEtat(2), chk_FiltreAction_Famille6.Checked, "id_famille_action", 6)

		' Text such as "#123" becomes an exact id_action = 123 test instead of a text search; a
		' lone "#" fails the length test and is searched as text.
		If Me.txt_RechercherAction.BoxText.StartsWith("#") AndAlso Me.txt_RechercherAction.BoxText.Length > 1 Then
			addAnd(sFiltre, " id_action = " & Me.txt_RechercherAction.BoxText.Substring(1))
		Else
			addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "objet")
			addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "categorie")
			addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "sous_categorie")
			addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "lib_societe")
		End If

		For n = 0 To 2
			addAnd(sFiltre, sFiltreEtat(n))
			addAnd(sFiltre, sLibFiltreEtat(n))
		Next n

		If Not dat_DateAction.IsNullDate Then
			' Comparing with the next day keeps every row dated on the chosen day whatever its
			' time: a date D keeps rows earlier than D + 1 at midnight.
			addAnd(sFiltre, " date_action < " & DateTimeTools.DateTimeToLitteral(dat_DateAction.BoxDate.AddDays(1)))
		End If

		If Not dat_DateEcheanceAction.IsNullDate Then
			addAnd(sFiltre, " date_echeance < " & DateTimeTools.DateTimeToLitteral(dat_DateEcheanceAction.BoxDate.AddDays(1)))
		End If

		If Me.chk_FiltreAction_Retard.Checked Then
			addAnd(sFiltre, " retard > 0")
		End If

		' Every view choice except the cancelled one restricts to annule = 0; the cancelled view
		' requires annule = 1. The same cases decide whether the user combo is shown, which the
		' next block reads.
		If Me.cbo_VoirAction.SelectedIndex > -1 Then
			Select Case CType(Me.cbo_VoirAction.SelectedValueMember, Short)
				Case _iVoirAction_Toutes 'Voir toutes mes actions non annulées
					addAnd(sFiltre, " annule = 0 ")
					Me.cbo_Action_User.Visible = True
				Case _iVoirAction_SocieteEquipe 'Voir les actions de ma société
					addAnd(sFiltre, " filtre_societeequipe = true")
					addAnd(sFiltre, " annule = 0 ")
					Me.cbo_Action_User.Visible = True
				Case _iVoirAction_Equipe 'Voir les actions de mon équipe
					addAnd(sFiltre, " filtre_equipe = true")
					addAnd(sFiltre, " annule = 0 ")
					Me.cbo_Action_User.Visible = True
				Case _iVoirAction_MesSocietes 'Voir les actions de mes société
					addAnd(sFiltre, " filtre_messocietes = true")
					addAnd(sFiltre, " annule = 0 ")
					Me.cbo_Action_User.Visible = True
				Case _iVoirAction_Mes 'Voir les actions à moi 
					addAnd(sFiltre, " filtre_mes = true")
					addAnd(sFiltre, " annule = 0 ")
					Me.cbo_Action_User.Visible = False
				Case _iVoirAction_Annules 'Voir les actions annulées
					addAnd(sFiltre, " filtre_visible = true ")
					addAnd(sFiltre, " annule = 1 ")
					Me.cbo_Action_User.Visible = False
			End Select
		Else
			' With no view selected, only non-cancelled actions are shown and the user combo is
			' hidden.
			addAnd(sFiltre, " annule = 0 ")
			Me.cbo_Action_User.Visible = False
		End If

		If Me.cbo_Action_User.Visible = True Then
			' Index 0 means no user restriction. A chosen user matches as creator, assignee or
			' closer, joined by OR and then ANDed into the filter.
			If Me.cbo_Action_User.SelectedIndex > 0 Then
				addOr(sWhereUser, "id_user_creation = " & Me.cbo_Action_User.SelectedValueMember.ToString)
				addOr(sWhereUser, "id_user_action = " & Me.cbo_Action_User.SelectedValueMember.ToString)
				addOr(sWhereUser, "id_user_cloture = " & Me.cbo_Action_User.SelectedValueMember.ToString)
				addAnd(sFiltre, sWhereUser)
			End If
		End If

		' Added every time, so rows with an id of 0 or less never appear whatever the other
		' filters are.
		addAnd(sFiltre, " id_Action > 0")

		Try
			' CaseSensitive is turned off before the filter is applied so the text tests ignore
			' case.
			dv_ListeAction_General.Table.CaseSensitive = False
			dv_ListeAction_General.RowFilter = sFiltre
			dv_ListeAction_General.Sort = "date_action, id_priorite DESC, id_etat_action"
		Catch
			' An expression the DataView rejects clears the filter and shows every row rather than
			' leaving the grid in an unknown state.
			dv_ListeAction_General.RowFilter = ""

			MsgBox("Internal error !")
		End Try

		Action_Comptage()
		Formulaire_Rafraichir_Menus_Conditionnels()
		Formulaire_Rafraichir_Bar_Statut()

		' Moves the selection to the first row after UnSelectAllRows earlier in this method
		' cleared it.
		gri_ListeAction.Select(0)
		Cursor.Current = Cursors.Default
	End Sub
	''' <summary>
	''' Passes Nothing as the action date to the full overload; the background double-click on the
	''' general grid goes through here.
	''' </summary>
	Public Sub Action_Nouveau(ByVal p_Id_Societe_Forcee As Integer, ByVal p_Id_Etablis_Force As Integer, ByVal p_Id_Contact_force As Integer, ByVal p_Id_Opport_Force As Integer)
		Action_Nouveau(p_Id_Societe_Forcee, p_Id_Etablis_Force, p_Id_Contact_force, p_Id_Opport_Force, Nothing)
	End Sub

End Class
