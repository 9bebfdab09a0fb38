Option Explicit On 
Option Strict On

#Region " Imports "
Imports System.ComponentModel
Imports System.Data

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
#End Region

''' <summary>
''' Dialog for one sales step of an opportunity. Set _Id_Opport, _Lib_Scenario_vente and
''' _Row_ListeOpportEtape, then call Formulaire_Configurer before showing the form. DialogResult is
''' OK only when a save happened, otherwise Abort.
''' </summary>
Public Class frmDialogOpportEtape

#Region " Déclarations "
	'FormLoad_IN
	Public _Id_Opport As Integer = 0
	''' <summary>
	''' In modification mode _Row_ListeOpportEtape must not be Nothing: its id selects the step to
	''' load and its label replaces the stored one.
	''' </summary>
	Public _Lib_Scenario_vente As String = ""
	Public _Row_ListeOpportEtape As dsOpportEtape1.crmd_opport_etapeRow
	Private _oBag As claBag

	'Variables globales
	Private ds_DetailOpportEtape As dsOpportEtape0
	Private row_DetailOpportEtape As dsOpportEtape0.crmd_opport_etapeRow
	Private row_ComplementOpportEtape As dsOpportEtape0.complementRow
	Private _App_OpportEtape As claAppOpportEtape
	Private _Indicateur_visible As Boolean = False
	Private _Indicateur_Calcule_visible As Boolean = False
	Private _Indicateur_Multiplicateur As Integer = 1
	Private _FormulaireCharge As Boolean = False
	Private _ModeSaisie As eModeSaisie
	'FormLoad_OUT
	Private _SaisieEnregistree As Boolean = False
	Private _Btn_OK_clic As Boolean = False
	Private _Btn_Escape_clic As Boolean = False

	'Variables locales
	Private _ToolTip As New ToolTip
	Private _oVSCtlManager As New VSCtlManager
#End Region

	' ============================================================
	' PROCEDURE : Sub New
	' PURPOSE   : Standard Windows form constructor
	' ============================================================
	Public Sub New()
		MyBase.New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call
		Formulaire_Initialiser()
	End Sub

	' ============================================================
	' PROCEDURE : OnKeyDown / OnClosing
	' PURPOSE   : Gestion de la touche ESCAPE au niveau du form
	' ============================================================
	Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
		' KeyPreview is set on the form, so Escape reaches this handler even when a child control
		' has focus.
		If e.KeyCode = Keys.Escape Then
			_Btn_Escape_clic = True
			Me.Close()
		End If
	End Sub
	''' <summary>
	''' Escape or Annuler discards and returns Abort. The close box discards in creation mode. OK,
	''' or the close box in modification mode, saves. Only the close-box path asks for confirmation,
	''' because p_Confirmer is Not _Btn_OK_clic.
	''' </summary>
	Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
		If _Btn_Escape_clic Then
			'Annulation de la saisie par Escape
			Opport_etape_Saisie_Abandonner()
			Me.DialogResult = DialogResult.Abort
			Exit Sub
		Else
			If (Not _Btn_OK_clic) AndAlso (_ModeSaisie = eModeSaisie.Creation) Then
				'Annulation de la création par la croix
				Opport_etape_Saisie_Abandonner()
				Me.DialogResult = DialogResult.Abort
				Exit Sub
			Else
				If Me.Opport_etape_Saisie_Enregistrer(Not _Btn_OK_clic) Then
					Me.DialogResult = CType(IIf(_SaisieEnregistree, DialogResult.OK, DialogResult.Abort), DialogResult)
				Else
					'Saisie non validée => on annule cette fermeture
					_Btn_OK_clic = False
					e.Cancel = True
				End If
			End If
		End If
	End Sub

	' ============================================================
	' PROCEDURE : Formulaire_Initialiser
	' PURPOSE   : Initialiser les variables globales du sub-layer
	' ============================================================
	Private Sub Formulaire_Initialiser()

		' Déclarer la ToolTip
		_ToolTip.AutomaticDelay = 300
		_ToolTip.ShowAlways = True

		' Initialiser les variables globales
		_ModeSaisie = eModeSaisie.Inactive
		' Reads g_WinUser when the form is constructed, so the user context must be set before the
		' form is created.
		_App_OpportEtape = New claAppOpportEtape(g_WinUser.ID_Env, g_WinUser.ID_User)

		ds_DetailOpportEtape = New dsOpportEtape0
		ds_DetailOpportEtape.crmd_opport_etape.IdentifyColumns()

	End Sub

	' ============================================================
	' PROCEDURE : Formulaire_Configurer
	' PURPOSE   : Configurer le formulaire de saisie de l'étape de vente
	' ============================================================
	Public Function Formulaire_Configurer(ByVal p_oBag As claBag, ByVal p_Mode As eModeSaisie) As Boolean
		' Ref REF_V51_CRM_M004
		_oBag = p_oBag

		Dim _DoEnable As Boolean

		' Initialiser les variables globales du formulaire
		_SaisieEnregistree = False
		_Btn_OK_clic = False
		_Btn_Escape_clic = False

		' Localiser le formulaire
		Formulaire_Localiser()

		' Charger les ComboBox
		Formulaire_Charger_ComboBox()

		' Agencer le formulaire en fonction de la licence
		Formulaire_Agencer()

		' Définir les unités des indicateurs
		Formulaire_Set_Lib_Unite()

		' Plugger les champs sur les contrôles du formulaire
		Formulaire_Plug_Champs()

		If p_Mode = eModeSaisie.Creation Then
			_DoEnable = Opport_etape_Saisie_Initialiser()
		Else
			_DoEnable = Opport_etape_Saisie_Charger()
		End If

		Return _DoEnable

	End Function

	' ============================================================
	' PROCEDURE : Formulaire_Agencer
	' PURPOSE   : Agencer le formulaire en fonction de la licence
	' ============================================================
	Private Sub Formulaire_Agencer()
		' Ref REF_V51_CRM_M004
		_Indicateur_visible = False
		_Indicateur_Calcule_visible = False

		' The indicator fields appear only if an indicator label is configured. The calculated
		' indicator also needs that first label.
		If g_AppLayer.Opport_Indic_Lib.Length > 0 Then
			_Indicateur_visible = True
			' Obtenir le libelle de l'indicateur saisi par l'utilisateur
			txt_Indicateur.LabelText = g_AppLayer.Opport_Indic_Lib
			' Obtenir le libelle de l'indicateur ponderé
			txt_Indicateur_Pondere.LabelText = g_Local.GetText("_#1361", "%1 pondéré", New String() {g_AppLayer.Opport_Indic_Lib})

			If g_AppLayer.Opport_Indic_Calcule_Lib.Length > 0 Then
				_Indicateur_Calcule_visible = True
				' Obtenir le libelle de l'indicateur calculé
				txt_Indicateur_Calcule.LabelText = g_AppLayer.Opport_Indic_Calcule_Lib
			End If
		End If

		txt_Indicateur.Visible = _Indicateur_visible
		txt_Indicateur_Pondere.Visible = _Indicateur_visible
		txt_Indicateur_Calcule.Visible = _Indicateur_Calcule_visible

		' The offsets are relative (-=), so running this twice on the same form shifts and shrinks
		' it twice. One hidden row frees 24 px; all three indicator rows free 72 px.
		If Not _Indicateur_Calcule_visible Then
			If _Indicateur_visible Then
				dat_date_sign_prevue.Top = txt_Indicateur_Calcule.Top
				grp_proba.Top = txt_etape_vente.Top
				btn_OK.Top -= 24
				Me.Height -= 24
			Else
				dat_date_sign_prevue.Top = txt_Indicateur.Top
				grp_proba.Top = txt_Scenario_vente.Top
				btn_OK.Top -= 72
				Me.Height -= 72
			End If
			' The memo box always sits one 24 px row below the signature date, wherever that date
			' ends up.
			txt_Memo_etape.Top = dat_date_sign_prevue.Top + 24
			btn_Annuler.Top = btn_OK.Top
		End If
	End Sub

	' ============================================================
	' PROCEDURE : Formulaire_Set_Lib_Unite
	' PURPOSE   : Définit les unités des indicateurs
	' ============================================================
	Private Sub Formulaire_Set_Lib_Unite()
		' Libellé de l'unité monétaire
		txt_Montant.RightUnit = g_AppLayer.Symb_Devise
		txt_Montant_pondere.RightUnit = g_AppLayer.Symb_Devise

		Dim _UniteIndicateur As String
		Dim _DigitIndicateur As Integer
		_Indicateur_Multiplicateur = 1

		' Only tonnes get a multiplier: a stored value is 1000 times the displayed tonnes. Unknown
		' units show no unit and 0 decimals.
		Select Case g_AppLayer.Opport_Indic_Unite
			Case eCubeStyleMesure.mesure_poids_kg
				_UniteIndicateur = "KG"
				_DigitIndicateur = 3
			Case eCubeStyleMesure.mesure_poids_tonnes
				_UniteIndicateur = "T"
				_DigitIndicateur = 3
				_Indicateur_Multiplicateur = 1000
			Case eCubeStyleMesure.mesure_surface
				_UniteIndicateur = "m2"
				_DigitIndicateur = 3
			Case eCubeStyleMesure.mesure_heures
				_UniteIndicateur = "H"
				_DigitIndicateur = 2
			Case eCubeStyleMesure.mesure_jours
				_UniteIndicateur = "J"
				_DigitIndicateur = 2
			Case Else
				_UniteIndicateur = ""
				_DigitIndicateur = 0
		End Select

		txt_Indicateur.RightUnit = _UniteIndicateur
		txt_Indicateur_Pondere.RightUnit = _UniteIndicateur
		txt_Indicateur.DecimalDigits = _DigitIndicateur
		txt_Indicateur_Pondere.DecimalDigits = _DigitIndicateur

		' The calculated indicator is money per unit, so its unit is "currency/unit", or just the
		' currency when there is no unit.
		If _UniteIndicateur.Length = 0 Then
			txt_Indicateur_Calcule.RightUnit = g_AppLayer.Symb_Devise
		Else
			txt_Indicateur_Calcule.RightUnit = g_AppLayer.Symb_Devise & "/" & _UniteIndicateur
		End If
	End Sub

	' ============================================================
	' PROCEDURE : Formulaire_Localiser
	' PURPOSE   : Localiser le formulaire
	' ============================================================
	Private Sub Formulaire_Localiser()
		txt_Scenario_vente.LabelText = g_Local.GetText("_#0223", "Scénario de vente")
		txt_etape_vente.LabelText = g_Local.GetText("_#0128", "Etape de vente")
		dat_date_deb_etape.LabelText = g_Local.GetText("_#0446", "Date de début de l'étape")
		dat_Date_echean_etape.LabelText = g_Local.GetText("_#0447", "Date d'échéance de l'étape")
		txt_Montant.LabelText = g_Local.GetText("_#0165", "Montant")
		txt_Montant_pondere.LabelText = g_Local.GetText("_#0448", "Montant pondéré")
		dat_date_sign_prevue.LabelText = g_Local.GetText("_#0449", "Date de signature prévue")
		txt_Memo_etape.LabelText = g_Local.GetText("_#0158", "Commentaire")
		lbl_Titre_Proba.Text = g_Local.GetText("_#0450", "Estimation de réussite")
		btn_OK.Text = g_Local.GetText("_#0368", "OK")
		btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
	End Sub

	' ============================================================
	' PROCEDURE : Formulaire_Plug_Champs
	' PURPOSE   : Plugger les champs sur les contrôles du formulaire
	' ============================================================
	Private Sub Formulaire_Plug_Champs()
		dat_date_deb_etape.BindData(ds_DetailOpportEtape, "crmd_opport_etape.date_deb_etape")
		dat_Date_echean_etape.BindData(ds_DetailOpportEtape, "crmd_opport_etape.date_echean_etape")
		dat_date_sign_prevue.BindData(ds_DetailOpportEtape, "crmd_opport_etape.date_sign_prevue")
		txt_Montant.BindData(ds_DetailOpportEtape, "crmd_opport_etape.montant")
		txt_Memo_etape.BindData(ds_DetailOpportEtape, "crmd_opport_etape.memo_etape")
	End Sub

	' ============================================================
	' PROCEDURE : Formulaire_Charger_ComboBox
	' PURPOSE   : Charger les ComboBox dans le catalogue
	' ============================================================
	Private Sub Formulaire_Charger_ComboBox()

	End Sub

	' ============================================================
	' PROCEDURE : Opport_etape_Saisie_Initialiser
	' PURPOSE   : Initialiser la saisie d'une nouvelle étape de vente
	' ============================================================
	Private Function Opport_etape_Saisie_Initialiser() As Boolean
		' cf. REF_V51_CRM_Q008
		Dim _datasetDonnee As New dsOpportEtape0
		Dim _Row_Proba_Max As dsOpportEtape0.crmd_opport_etapeRow
		Dim _Indic As Decimal

		_FormulaireCharge = False

		' Créer l'espace de travail
		_App_OpportEtape.New_Detail_opport_etape(ds_DetailOpportEtape, _Id_Opport, _Row_ListeOpportEtape)
		' Expects New_Detail_opport_etape to leave one row at index 0 in both crmd_opport_etape
		' and complement.
		row_DetailOpportEtape = CType(ds_DetailOpportEtape.crmd_opport_etape.Rows(0), dsOpportEtape0.crmd_opport_etapeRow)
		row_ComplementOpportEtape = CType(ds_DetailOpportEtape.complement.Rows(0), dsOpportEtape0.complementRow)
		With row_DetailOpportEtape
			' Obtenir la probabilité, le montant, l'indicateur et la date de signature prévue max
			_App_OpportEtape.Fill_Detail_Etape_Max(_datasetDonnee, _Id_Opport)
			' When no earlier step is found, the values set by New_Detail_opport_etape are kept.
			If _datasetDonnee.crmd_opport_etape.Rows.Count > 0 Then
				_Row_Proba_Max = CType(_datasetDonnee.crmd_opport_etape.Rows(0), dsOpportEtape0.crmd_opport_etapeRow)
				.probabilite = _Row_Proba_Max.probabilite
				.montant = _Row_Proba_Max.montant
				.indicateur = _Row_Proba_Max.indicateur
				If _Row_Proba_Max.Isdate_sign_prevueNull Then
					.Setdate_sign_prevueNull()
				Else
					.date_sign_prevue = _Row_Proba_Max.date_sign_prevue
				End If
			End If
		End With
		txt_Scenario_vente.BoxText = _Lib_Scenario_vente
		txt_etape_vente.BoxText = row_ComplementOpportEtape.lib_etape_vente

		' Set while _FormulaireCharge is False, so ValueChanged does not recompute. The explicit
		' call below does it once.
		trk_Probabilite.Value = CInt(row_DetailOpportEtape.probabilite)
		' Reverses the storage scaling. Example: a stored 2500 in tonnes displays as 2.5.
		_Indic = CDec(row_DetailOpportEtape.indicateur) / _Indicateur_Multiplicateur
		txt_Indicateur.SetValue(_Indic)
		Opport_etape_Calculer_Proba()

		_ModeSaisie = eModeSaisie.Creation
		_FormulaireCharge = True
		Me.BindingContext(ds_DetailOpportEtape.crmd_opport_etape).Position = 0

		' Afficher le mode de saisie dans la barre de titre
		Me.Text = g_Local.GetText("_#0207", "Nouvelle étape de vente")
		' Positionner le curseur sur le 1er champ Obligatoire
		Me.ActiveControl = dat_date_deb_etape

		Return True
	End Function

	' ============================================================
	' PROCEDURE : Opport_etape_Saisie_Charger
	' PURPOSE   : Charger la saisie de l'étape de vente
	' ============================================================
	Private Function Opport_etape_Saisie_Charger() As Boolean
		' cf. REF_V51_CRM_Q008
		_FormulaireCharge = False

		' Charger l'espace de travail
		_App_OpportEtape.Fill_Detail_opport_etape(ds_DetailOpportEtape, _Row_ListeOpportEtape.id_opport_etape)
		' Returns False so Formulaire_Configurer reports failure to the caller. The form hides
		' itself if it is already visible.
		If ds_DetailOpportEtape.crmd_opport_etape.Rows.Count = 0 Then
			MsgBox("Internal Error : 'Opport Etape' Not Found", MsgBoxStyle.Critical)
			If Me.Visible Then Me.Hide()
			Return False
		End If

		row_DetailOpportEtape = CType(ds_DetailOpportEtape.crmd_opport_etape.Rows(0), dsOpportEtape0.crmd_opport_etapeRow)
		row_ComplementOpportEtape = CType(ds_DetailOpportEtape.complement.Rows(0), dsOpportEtape0.complementRow)
		' Re-Affecte le libellé, l'étape peut être modifiée directement.
		row_ComplementOpportEtape.lib_etape_vente = _Row_ListeOpportEtape.lib_etape_vente
		txt_etape_vente.BoxText = row_ComplementOpportEtape.lib_etape_vente
		txt_Scenario_vente.BoxText = _Lib_Scenario_vente

		Dim _Indic As Decimal

		trk_Probabilite.Value = CInt(row_DetailOpportEtape.probabilite)
		_Indic = CDec(row_DetailOpportEtape.indicateur) / _Indicateur_Multiplicateur
		txt_Indicateur.SetValue(_Indic)
		Opport_etape_Calculer_Proba()

		_ModeSaisie = eModeSaisie.Modification
		_FormulaireCharge = True
		' Calculer_Proba has already written the rounded probability and the scaled indicator into
		' the row. Accepting now stops those writes from counting as user edits.
		ds_DetailOpportEtape.AcceptChanges()
		Me.BindingContext(ds_DetailOpportEtape.crmd_opport_etape).Position = 0

		' cf. REF_V51_CRM_Q008
		With row_DetailOpportEtape
			' This block runs after AcceptChanges, so the defaults filled in here leave the
			' dataset changed. Closing then offers to save them.
			If .Isdate_deb_etapeNull Then
				Dim _datasetDonnee As dsOpportEtape0
				Dim _Row_Proba_Max As dsOpportEtape0.crmd_opport_etapeRow

				_FormulaireCharge = False
				.date_deb_etape = Today
				.memo_etape = ""

				_datasetDonnee = New dsOpportEtape0
				' Obtenir la probabilité, le montant et la date de signature prévue max
				_App_OpportEtape.Fill_Detail_Etape_Max(_datasetDonnee, _Id_Opport)
				If _datasetDonnee.crmd_opport_etape.Rows.Count > 0 Then
					_Row_Proba_Max = CType(_datasetDonnee.crmd_opport_etape.Rows(0), dsOpportEtape0.crmd_opport_etapeRow)
					.probabilite = _Row_Proba_Max.probabilite
					.montant = _Row_Proba_Max.montant
					.indicateur = _Row_Proba_Max.indicateur
					If _Row_Proba_Max.Isdate_sign_prevueNull Then
						.Setdate_sign_prevueNull()
					Else
						.date_sign_prevue = _Row_Proba_Max.date_sign_prevue
					End If
				Else
					' Defaults when no earlier step exists: 100 %, amount 0, indicator 0, no
					' signature date.
					.probabilite = 100
					.montant = 0
					.indicateur = 0
					.Setdate_sign_prevueNull()
				End If
				dat_date_deb_etape.BoxDate = .date_deb_etape
				txt_Memo_etape.BoxText = .memo_etape
				trk_Probabilite.Value = CInt(.probabilite)
				txt_Montant.BoxText = CStr(.montant)
				_Indic = CDec(.indicateur) / _Indicateur_Multiplicateur
				txt_Indicateur.SetValue(_Indic)
				Opport_etape_Calculer_Proba()
				If .Isdate_sign_prevueNull Then
					dat_date_sign_prevue.SetNullDate()
				Else
					dat_date_sign_prevue.BoxDate = .date_sign_prevue
				End If

				_FormulaireCharge = True
			End If
		End With

		' Afficher le mode de saisie dans la barre de titre
		Me.Text = g_Local.GetText("_#0128", "Etape de vente") & " #" & CStr(row_DetailOpportEtape.id_opport_etape)

		Return True
	End Function

	' ============================================================
	' PROCEDURE : Opport_etape_Saisie_Valider
	' PURPOSE   : Valider visuellement la saisie de l'étape de vente
	' ============================================================
	Private Function Opport_etape_Saisie_Valider() As Boolean
		' Valider les contrôles
		If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then
			Return False
		End If
		Return True
	End Function

	' ============================================================
	' FUNCT     : Opport_etape_Saisie_Enregistrer
	' RETURN    : False : Une erreur de saisie a interrompu le processus
	'             True : Le processus d'enregistrement s'est bien effectué (enregistrement ou confirmation de non validation)
	' ============================================================
	Private Function Opport_etape_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
		Dim _Msg As String
		Dim _Cpt As String

		' Pushes pending edits from bound controls into the row before HasChanges and the save
		' read it.
		Me.BindingContext(ds_DetailOpportEtape.crmd_opport_etape).EndCurrentEdit()
		' The indicator box is not data-bound, so its value has to be copied into the row by hand.
		row_DetailOpportEtape.indicateur = CInt(txt_Indicateur.GetDoubleValue() * _Indicateur_Multiplicateur)
		' Traiter le mode Creation
		If _ModeSaisie = eModeSaisie.Creation Then
			If p_Confirmer Then
				' Message : Veuillez vous assurer que vous voulez vraiment sauvegarder l'enregistrement ?
				_Cpt = g_Local.GetText("_#0208", "Création d'une étape de vente")
				_Msg = g_Local.GetText("_#0209", "Voulez-vous enregistrer la nouvelle étape de vente ?")
				' Answering No discards the edits but still returns True, so the form closes with
				' Abort.
				If MsgBox(_Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _Cpt) = MsgBoxResult.No Then
					Opport_etape_Data_Annuler()
					Return True
				End If
			End If

			' Validation runs after the confirmation. A failure returns False, which cancels the
			' close.
			If Not Me.Opport_etape_Saisie_Valider() Then Return False

			Return Opport_etape_Data_Creer()
			' Traiter le mode Modification
		Else
			' Tester si le dataset est modifié
			If Not DatasetTools.HasChanges(ds_DetailOpportEtape) Then Return True

			If p_Confirmer Then
				' Message : Veuillez vous assurer que vous voulez vraiment modifier l'enregistrement ?
				_Cpt = g_Local.GetText("_#0210", "Modification d'une étape de vente")
				_Msg = g_Local.GetText("_#0211", "Voulez-vous enregistrer les modifications apportées à cette étape de vente ?")
				If MsgBox(_Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _Cpt) = MsgBoxResult.No Then
					Opport_etape_Data_Annuler()
					Return True
				End If
			End If

			If Not Me.Opport_etape_Saisie_Valider() Then Return False

			Return Opport_etape_Data_Modifier()
		End If
	End Function

	' ============================================================
	' FUNCT     : Opport_etape_Saisie_Abandonner
	' PURPOSE   : Abandonner la saisie en cours
	' ============================================================
	Private Sub Opport_etape_Saisie_Abandonner()
		' Annuler les modifications en cours
		Me.BindingContext(ds_DetailOpportEtape.crmd_opport_etape).CancelCurrentEdit()
		' Annuler les modifications en cours sur l'étape de vente
		Opport_etape_Data_Annuler()

	End Sub

	' ============================================================
	' FUNCT     : Opport_etape_Data_Creer
	' PURPOSE   : Création d'une étape de vente de l'opportunité
	' RETURN    : True if the operation succeeded, False otherwise
	' ============================================================
	Private Function Opport_etape_Data_Creer() As Boolean
		Dim _Cpt As String
		Dim _Msg As String

		_FormulaireCharge = False
		If _App_OpportEtape.Add_Detail_opport_etape(ds_DetailOpportEtape, False) Then
			' Accepting the changes here keeps a later HasChanges check from offering to save the
			' same data again.
			ds_DetailOpportEtape.AcceptChanges()
			_SaisieEnregistree = True
			_FormulaireCharge = True
			Return True
		Else
			_Cpt = g_Local.GetText("_#0208", "Création d'une étape de vente")
			_Msg = g_Local.GetText("_#0058", "Création impossible") + " : " + _App_OpportEtape.ErrorMsg
			MsgBox(_Msg, MsgBoxStyle.Critical, _Cpt)
			_FormulaireCharge = True
			Return False
		End If
	End Function

	' ============================================================
	' FUNCT     : Opport_etape_Data_Modifier
	' PURPOSE   : Modification d'une étape de vente de l'opportunité
	' RETURN    : True if the operation succeeded, False otherwise
	' ============================================================
	Private Function Opport_etape_Data_Modifier() As Boolean
		Dim _Cpt As String
		Dim _Msg As String

		_FormulaireCharge = False
		If _App_OpportEtape.Update_Detail_opport_etape(ds_DetailOpportEtape) Then
			ds_DetailOpportEtape.AcceptChanges()
			_SaisieEnregistree = True
			_FormulaireCharge = True
			Return True
		Else
			_Cpt = g_Local.GetText("_#0210", "Modification d'une étape de vente")
			_Msg = g_Local.GetText("_#0059", "Modification impossible") + " : " + _App_OpportEtape.ErrorMsg
			MsgBox(_Msg, MsgBoxStyle.Critical, _Cpt)
			_FormulaireCharge = True
			Return False
		End If
	End Function

	' ============================================================
	' FUNCT     : Opport_etape_Data_Annuler
	' PURPOSE   : Invalider les modifications du dataset
	' ============================================================
	Private Sub Opport_etape_Data_Annuler()

		_FormulaireCharge = False
		' Invalider les dernières modifications de l'étape de vente :
		ds_DetailOpportEtape.RejectChanges()

		_FormulaireCharge = True

	End Sub

	' ============================================================
	' FUNCT     : Opport_etape_Calculer_Proba
	' PURPOSE   : Calcule montant estimé et indicateur estimé en multipliant respectivement par la probabilité
	'             Affiche ces deux montants estimés et la probabilité
	' ============================================================
	Private Sub Opport_etape_Calculer_Proba()
		Dim _Indicateur As Double
		Dim _Montant_ponere As Double

		_Indicateur = txt_Indicateur.GetDoubleValue()
		' The indicator is stored as a whole number scaled by _Indicateur_Multiplicateur. Example:
		' 2.5 T is stored as 2500.
		row_DetailOpportEtape.indicateur = CInt(_Indicateur * _Indicateur_Multiplicateur)
		' Snaps the probability down to a multiple of 5, e.g. 47 becomes 45. The track bar runs
		' 0..100, so the value always fits in a Byte.
		row_DetailOpportEtape.probabilite = CType((trk_Probabilite.Value \ 5) * 5, Byte)
		lbl_Probabilite.Text = row_DetailOpportEtape.probabilite.ToString & " %"
		' Weighted amount = amount * probability / 100, truncated by Int. Example: 12345 at 45 %
		' gives 5555.25, shown as 5555.
		_Montant_ponere = CType(IIf(row_DetailOpportEtape.probabilite = 0, 0, (row_DetailOpportEtape.montant * row_DetailOpportEtape.probabilite) / 100), Double)
		txt_Montant_pondere.SetValue(Int(_Montant_ponere))
		If _Indicateur_visible Then
			_Montant_ponere = CType(IIf(row_DetailOpportEtape.probabilite = 0, 0, (_Indicateur * row_DetailOpportEtape.probabilite) / 100), Double)
			' Truncates the weighted indicator to 3 decimals. Example: 2.5 at 45 % gives 1.125.
			_Montant_ponere = Int(_Montant_ponere * 1000) / 1000
		Else
			_Montant_ponere = 0
		End If
		txt_Indicateur_Pondere.SetValue(_Montant_ponere)
		' The test on the stored indicator prevents a division by zero. A displayed value that
		' rounds to 0 when stored is also skipped.
		If _Indicateur_Calcule_visible AndAlso row_DetailOpportEtape.indicateur > 0 Then
			' Amount per indicator unit, shown with the unit "currency/unit". Example: 10000 for
			' 2.5 T gives 4000.
			_Montant_ponere = row_DetailOpportEtape.montant / _Indicateur
		Else
			_Montant_ponere = 0
		End If
		txt_Indicateur_Calcule.SetValue(Int(_Montant_ponere))
	End Sub

	''' <summary>
	''' Validated fires when focus leaves the box, so weighted values refresh on leaving a field,
	''' not on each keystroke.
	''' </summary>
	Private Sub txt_xxx_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
	txt_Indicateur.Validated, _
	txt_Montant.Validated
		' _FormulaireCharge is False while rows are being filled or reset, so handlers do not
		' write half-loaded values back into the row.
		If _FormulaireCharge Then
			Opport_etape_Calculer_Proba()
		End If
	End Sub

	Private Sub trk_Probabilite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trk_Probabilite.ValueChanged
		If _FormulaireCharge Then
			Opport_etape_Calculer_Proba()
		End If
	End Sub

	Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
		_Btn_OK_clic = True
		Me.Close()

	End Sub

	Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
		' Annuler shares the Escape path. OnClosing replaces the button's designer DialogResult
		' (Cancel) with Abort.
		_Btn_Escape_clic = True
		Me.Close()
	End Sub

End Class
