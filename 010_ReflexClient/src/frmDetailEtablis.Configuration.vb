' Configures the establishment detail form: it decides which menus, toolbar buttons, tabs and
' popup entries are usable, loads the image lists from embedded resources, binds the input
' controls to ds_DetailEtablis, and lists controls by category for field restrictions.
' Formulaire_Configurer is the public entry point. It first saves any pending entry and plugs the
' contact list, then either initialises a new record or loads an existing one, depending on the
' mode. Formulaire_Agencer reads row_DetailEtablis.annule, so the current row must exist before it
' runs. Formulaire_Positionne_Habilitation keeps the last applied relation type in a field so
' restrictions are only reapplied when that type changes.
Imports System.Xml
Imports CalreVo.Kernel
Imports CalreVo.Common.DataAccess
Imports CalreVo.Common.Runtime
Imports CalreVo.Common.UIReferential
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports ReflexClient.DataSet_Specialized
Imports ReflexClient.Windows
Imports CalreVo.Controls

Partial Public Class frmDetailEtablis
	Inherits Form

	'----------------------------------------------------------------------------------------
	' FORMULAIRE
	'----------------------------------------------------------------------------------------

	'----------------------------------------------------------------------------------------
	' FORMULAIRE
	'----------------------------------------------------------------------------------------

	'---------------------------------------------------------------------------
	' Procédure d'affichage (IHM) selon le mode de saisie
	'---------------------------------------------------------------------------
	Private Sub Formulaire_Agencer()
		' Déclaration des variables
		Dim Flg_SaisieActive As Boolean
		' The cancelled flag comes from the current detail row, so it must be loaded or
		' initialised before the layout is computed.
		Dim Flg_Annule As Boolean = row_DetailEtablis.annule
		' True only in Modification mode; it drives every contact, action, opportunity and note
		' command further down, so in Creation and any other mode those commands are disabled.
		Dim Flg_ModeSaisie As Boolean = Me._ModeSaisie = eModeSaisie.Modification
		' Each case sets the main menus, the cancelled label and the child tabs; the shared
		' settings after the Select derive from what is set here.
		Select Case Me._ModeSaisie
			Case eModeSaisie.Creation
				' Creation is the only case where Flg_SaisieActive is False, which turns off the
				' Actions, Contacts and Opportunities list buttons below.
				Flg_SaisieActive = False

				'Menus
				Me.mnu_Enregistrer.Enabled = True
				' A record being created has nothing to delete or reactivate, so only saving is
				' offered.
				Me.mnu_Supprimer.Enabled = False
				Me.mnu_Reactiver.Enabled = False

				'Libellé fiche annulée 
				Me.lbl_ts_Annule.Visible = False

				'Accès aux onglets enfants
				Me.ong_General.Enabled = True
				' In creation the Notes tab and the quick-new action button stay off, while the
				' General tab is editable.
				Me.ong_Notes.Enabled = False

				Me.btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False

			' In Modification a cancelled record becomes read-only: save, delete, the General and
			' Notes tabs and the quick-new button all follow Not Flg_Annule.
			Case eModeSaisie.Modification
				Flg_SaisieActive = True

				'Menus
				Me.mnu_Enregistrer.Enabled = Not Flg_Annule
				Me.mnu_Supprimer.Enabled = Not Flg_Annule
				' Reactivation needs both conditions, e.g. annule True with the privilege gives
				' True, while annule False gives False whatever the privilege.
				Me.mnu_Reactiver.Enabled = Flg_Annule And Me._oBag.UserProfile.Privilege.Get(ePrivilege.Option_réactiver_client_annulé)

				'Libellé fiche annulée 
				Me.lbl_ts_Annule.Visible = Flg_Annule

				'Accès aux onglets enfants
				Me.ong_General.Enabled = Not Flg_Annule
				Me.ong_Notes.Enabled = Not Flg_Annule
				Me.btn_ts_Outils_Action_Nouveau_Rapide.Enabled = Not Flg_Annule

			' Any other mode keeps the list buttons active but turns off save, delete, reactivate
			' and quick-new; only the tabs depend on the cancelled flag.
			Case Else
				Flg_SaisieActive = True

				'Menus
				Me.mnu_Enregistrer.Enabled = False
				Me.mnu_Supprimer.Enabled = False
				Me.mnu_Reactiver.Enabled = False

				'Libellé fiche annulée 
				Me.lbl_ts_Annule.Visible = Flg_Annule

				'Accès aux onglets enfants
				Me.ong_General.Enabled = Not Flg_Annule
				Me.ong_Notes.Enabled = Not Flg_Annule

				Me.btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False

		End Select

		' These three list buttons are disabled only in the Creation case.
		Me.ts_btn_ListeActions.Enabled = Flg_SaisieActive
		Me.ts_btn_ListeContact.Enabled = Flg_SaisieActive
		Me.ts_btn_ListeOpportunites.Enabled = Flg_SaisieActive

		' Save-and-new, save-and-close and the toolbar save buttons copy mnu_Enregistrer, so these
		' lines must stay after the Select that sets it.
		Me.mnu_Enregistrer_Nouveau.Enabled = Me.mnu_Enregistrer.Enabled

		Me.mnu_Enregistrer_Fermer.Enabled = Me.mnu_Enregistrer.Enabled

		Me.btn_ts_Outils_Enregistrer.Enabled = Me.mnu_Enregistrer.Enabled
		Me.btn_ts_Outils_Enregistrer_Nouveau.Enabled = Me.mnu_Enregistrer_Nouveau.Enabled
		Me.btn_ts_Outils_Enregistrer_Fermer.Enabled = Me.mnu_Enregistrer_Fermer.Enabled
		Me.btn_ts_Outils_Supprimer.Enabled = Me.mnu_Supprimer.Enabled

		' The memo context menu follows the Notes tab, which was set in the Select.
		Me.mnut_Memo.Enabled = Me.ong_Notes.Enabled

		' The list tabs and their context menus depend only on the cancelled flag, not on the
		' mode.
		Me.ong_ListeContacts.Enabled = Not Flg_Annule
		Me.ong_ListeOpportunites.Enabled = Not Flg_Annule
		Me.ong_ListeActions.Enabled = Not Flg_Annule
		Me.mnut_Contacts.Enabled = Not Flg_Annule
		Me.mnut_Opportunites.Enabled = Not Flg_Annule
		Me.mnut_Actions.Enabled = Not Flg_Annule


		Me.mnu_NouveauContact.Enabled = Flg_ModeSaisie
		Me.pop_ts_NouveauContact.Enabled = Flg_ModeSaisie
		Me.btn_ts_Contact_Nouveau.Enabled = Flg_ModeSaisie
		' The edit entry reads "Modify" in Modification mode and "Consult" otherwise; the popup
		' and toolbar tooltip copy this text, so they must come after it.
		Me.mnu_ModifierContact.Text = IIf(Flg_ModeSaisie, g_Local.GetText("_#0265", "Modifier un contact"), g_Local.GetText("_#0266", "Consulter un contact"))
		Me.pop_ts_ModifierContact.Text = Me.mnu_ModifierContact.Text
		Me.btn_ts_Contact_Modifier.ToolTipText = Me.mnu_ModifierContact.Text
		Me.mnu_SupprimerContact.Enabled = Flg_ModeSaisie
		Me.pop_ts_SupprimerContact.Enabled = Flg_ModeSaisie
		Me.btn_ts_Contact_Supprimer.Enabled = Flg_ModeSaisie

		' Action commands follow the same rule as the contact commands: create and delete only in
		' Modification mode.
		Me.mnu_NouveauAction.Enabled = Flg_ModeSaisie
		Me.pop_ts_NouveauAction.Enabled = Flg_ModeSaisie
		Me.btn_ts_Action_Nouveau.Enabled = Flg_ModeSaisie
		Me.mnu_ModifierAction.Text = IIf(Flg_ModeSaisie, g_Local.GetText("_#0346", "Modifier une action"), g_Local.GetText("_#0347", "Consulter une action"))
		Me.pop_ts_ModifierAction.Text = Me.mnu_ModifierAction.Text
		Me.btn_ts_Action_Modifier.ToolTipText = Me.mnu_ModifierAction.Text
		Me.mnu_SupprimerAction.Enabled = Flg_ModeSaisie
		Me.pop_ts_SupprimerAction.Enabled = Flg_ModeSaisie
		Me.btn_ts_Action_Supprimer.Enabled = Flg_ModeSaisie

		' Changing an action's state, priority or to-do status from the popup is allowed only in
		' Modification mode.
		Me.pop_ts_EtatAction.Enabled = Flg_ModeSaisie
		Me.pop_ts_PrioriteAction.Enabled = Flg_ModeSaisie
		Me.pop_ts_ActionAfaire.Enabled = Flg_ModeSaisie

		' Opportunity commands repeat the same pattern, with the edit label switching between
		' modify and consult.
		Me.mnu_NouveauOpportunite.Enabled = Flg_ModeSaisie
		Me.pop_ts_NouveauOpport.Enabled = Flg_ModeSaisie
		Me.btn_ts_Opport_Nouveau.Enabled = Flg_ModeSaisie
		Me.mnu_ModifierOpportunite.Text = IIf(Flg_ModeSaisie, g_Local.GetText("_#0348", "Modifier une opportunité"), g_Local.GetText("_#0349", "Consulter une opportunité"))
		Me.pop_ts_ModifierOpport.Text = Me.mnu_ModifierOpportunite.Text
		Me.btn_ts_Opport_Modifier.ToolTipText = Me.mnu_ModifierOpportunite.Text
		Me.mnu_SupprimerOpportunite.Enabled = Flg_ModeSaisie
		Me.pop_ts_SupprimerOpport.Enabled = Flg_ModeSaisie
		Me.btn_ts_Opport_Supprimer.Enabled = Flg_ModeSaisie

		' Note commands repeat the pattern once more; the Notes tab itself was set in the Select.
		Me.mnu_NouveauMemo.Enabled = Flg_ModeSaisie
		Me.pop_ts_nouveauMemo.Enabled = Flg_ModeSaisie
		Me.btn_ts_Memo_Nouveau.Enabled = Flg_ModeSaisie
		Me.mnu_ModifierMemo.Text = IIf(Flg_ModeSaisie, g_Local.GetText("_#0267", "Modifier une note"), g_Local.GetText("_#0268", "Consulter une note"))
		Me.pop_ts_ModifierMemo.Text = Me.mnu_ModifierMemo.Text
		Me.btn_ts_Memo_Modifier.ToolTipText = Me.mnu_ModifierMemo.Text
		Me.mnu_SupprimerMemo.Enabled = Flg_ModeSaisie
		Me.pop_ts_SupprimerMemo.Enabled = Flg_ModeSaisie
		Me.btn_ts_Memo_Supprimer.Enabled = Flg_ModeSaisie


	End Sub

	'---------------------------------------------------------------------------
	' Procédure de chargement des images
	'---------------------------------------------------------------------------
	Private Sub Formulaire_Charger_Images()
		' Déclaration des variables
		Dim i As Integer
		Dim resmanager As System.Resources.ResourceManager

		' Images are read by name from the resImages resource set embedded in this form's
		' assembly.
		resmanager = New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

		' A single image is added here, at index 0, and the sector combo and the department and
		' region fields reuse it as their button image.
		With Me.ima_Boutons
			.ImageSize = New Size(16, 16)
			With .Images
				.Clear()
				.Add(resmanager.GetObject("crm_proximite"))
			End With

		End With
		Me.cbo_Sect_geo.ImageList = ima_Boutons
		Me.cbo_Sect_geo.LbtnImage = ima_Boutons.Images(0)
		Me.txt_Departement.LbtnImage = ima_Boutons.Images(0)
		Me.txt_Region.LbtnImage = ima_Boutons.Images(0)

		With Me.ima_Led
			.ImageSize = New Size(52, 16)
			With .Images
				.Clear()
				' The loop builds the names led00sur10 to led09sur10; for example, i = 3 gives
				' "led03sur10" at index 3. The two-digit led10sur10 is added separately, giving 11
				' images where index n stands for n out of 10.
				For i = 0 To 9
					.Add(resmanager.GetObject("led0" & i.ToString & "sur10"))
				Next
				.Add(resmanager.GetObject("led10sur10"))
			End With

		End With

		' An ImageList picks images by position, so the add order fixes the index: 0 is low, 1
		' normal, 2 high.
		With Me.ima_priorite
			.ImageSize = New Size(16, 16)
			With .Images
				.Clear()
				.Add(resmanager.GetObject("priBasse"))
				.Add(resmanager.GetObject("priNormale"))
				.Add(resmanager.GetObject("priHaute"))
			End With
		End With

		' Six action family images are added, at indexes 0 to 5, in the order given by the inline
		' comments.
		With Me.ima_FamilleAction
			.ImageSize = New Size(16, 16)
			With .Images
				.Clear()
				.Add(resmanager.GetObject("action1")) 'telephone
				.Add(resmanager.GetObject("action2")) 'courrier
				.Add(resmanager.GetObject("action3")) 'email
				.Add(resmanager.GetObject("action4")) 'RDV
				.Add(resmanager.GetObject("action5")) 'Fax
				.Add(resmanager.GetObject("action6")) 'Autre
			End With
		End With

		' Index 0 is incoming and index 1 is outgoing.
		With Me.ima_SensAction
			.ImageSize = New Size(16, 16)
			With .Images
				.Clear()
				.Add(resmanager.GetObject("actionEntrant"))
				.Add(resmanager.GetObject("actionSortant"))
			End With
		End With

		' Four state images are added at indexes 0 to 3: to do, in progress, abandoned, finished.
		With Me.ima_EtatAction
			.ImageSize = New Size(16, 16)
			With .Images
				.Clear()
				.Add(resmanager.GetObject("etat_a_faire"))
				.Add(resmanager.GetObject("etat_en_cours"))
				.Add(resmanager.GetObject("etat_abandonne"))
				.Add(resmanager.GetObject("etat_termine"))
			End With
		End With

	End Sub

	'---------------------------------------------------------------------------
	' Procédure de configuration (Menu, ImageList, recherche...)
	'---------------------------------------------------------------------------
	Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean
		Dim oHab As New claAppProfilChampEtablissement(g_WinUser.Id_Profil, Me)
		' Any pending entry is saved first; if that returns False, the method stops and returns
		' False before anything is loaded, initialised or rebound.
		If Not Me.Etablis_Saisie_Enregistrer(True) Then Return False

		' [Pour charger les contacts seulement quand le contact n'est pas enregistré]
		Me.Contact_Plug_Liste()

		Dim ret As Boolean

		' Creation initialises a fresh entry; every other mode loads the existing record and then
		' refreshes the general display.
		Select Case p_Mode
			Case eModeSaisie.Creation
				ret = Me.Etablis_Saisie_Initialiser()
			Case Else
				ret = Me.Etablis_Saisie_Charger(False)
				Me.ChangementAffichage_general()
		End Select

		' The saved notes splitter position is restored only when the form is not minimised.
		If Me.WindowState <> FormWindowState.Minimized Then
			Me.Split_Memo.SplitPosition = g_WinUser.App_Notes_SplitPosition
		End If

		' The memo window is given this form's contact list dataset, so both work on the same
		' contacts.
		Me._Win_Memo.ds_ListeContact = Me.ds_ListeContact
		' Both view filters are reset to their first entry on every configuration.
		Me.cbo_VoirOpport.SelectedIndex = 0
		Me.cbo_VoirAction.SelectedIndex = 0

		' The result reflects only the initialise or load step.
		Return ret

	End Function

	''' <summary>
	''' Each control is bound to a "table.column" path in ds_DetailEtablis; the establishment fields
	''' come from crmd_etablissement and the read-only company and contact names come from
	''' complement.
	''' </summary>
	Private Sub Formulaire_Plug_Champs()

		Me.txt_Lib_Etablis.BindData(Me.ds_DetailEtablis, "crmd_etablissement.lib_etablis")
		Me.cbo_Type_Etablis.BindData(Me.ds_DetailEtablis, "crmd_etablissement.id_type_etablis")
		Me.txt_Adresse_1.BindData(Me.ds_DetailEtablis, "crmd_etablissement.adresse_1")
		Me.txt_Adresse_2.BindData(Me.ds_DetailEtablis, "crmd_etablissement.adresse_2")
		Me.txt_Adresse_3.BindData(Me.ds_DetailEtablis, "crmd_etablissement.adresse_3")
		Me.txt_Code_postal.BindData(Me.ds_DetailEtablis, "crmd_etablissement.code_postal")
		Me.txt_Ville.BindData(Me.ds_DetailEtablis, "crmd_etablissement.ville")
		' Phone, fax and email are cast to VSTextBox in order to call that type's BindData.
		CType(Me.txt_Teleph_princip, VSTextBox).BindData(Me.ds_DetailEtablis, "crmd_etablissement.teleph_princip")
		CType(Me.txt_Teleph_second, VSTextBox).BindData(Me.ds_DetailEtablis, "crmd_etablissement.teleph_second")
		CType(Me.txt_FAx, VSTextBox).BindData(Me.ds_DetailEtablis, "crmd_etablissement.fax")
		CType(Me.txt_email, VSTextBox).BindData(Me.ds_DetailEtablis, "crmd_etablissement.email")
		Me.txt_Etat_Province.BindData(Me.ds_DetailEtablis, "crmd_etablissement.etat_province")
		Me.cbo_Pays.BindData(Me.ds_DetailEtablis, "crmd_etablissement.cod_pays")

		Me.cbo_Sect_geo.BindData(Me.ds_DetailEtablis, "crmd_etablissement.id_sect_geo")
		Me.cbo_Ambiance.BindData(Me.ds_DetailEtablis, "crmd_etablissement.id_ambiance")
		Me.txt_Effectif.BindData(Me.ds_DetailEtablis, "crmd_etablissement.effectif")
		Me.txt_Cod_fin_siret.BindData(Me.ds_DetailEtablis, "crmd_etablissement.cod_fin_siret")
		Me.txt_Cod_Etablis_ERP.BindData(Me.ds_DetailEtablis, "crmd_etablissement.cod_etablis_erp")

		Me.cbo_Mode_Reglement.BindData(Me.ds_DetailEtablis, "crmd_etablissement.id_mode_reglem")
		Me.cbo_Echeance.BindData(Me.ds_DetailEtablis, "crmd_etablissement.id_echeance")

		Me.txt_Lib_Societe.BindData(Me.ds_DetailEtablis, "complement.lib_societe")
		Me.txt_Cod_siren.BindData(Me.ds_DetailEtablis, "complement.cod_siren")
		Me.txt_Cod_societe_erp.BindData(Me.ds_DetailEtablis, "complement.cod_societe_erp")
		Me.txt_Contact_Principal_Societe.BindData(Me.ds_DetailEtablis, "complement.nom_prenom_contact_societe")
		Me.txt_Contact_Principal_Etablis.BindData(Me.ds_DetailEtablis, "complement.nom_prenom_contact_etablis")

		' Lengths are copied from the dataset column schema so typed text cannot exceed the column
		' width; only the fields listed here get a limit this way.
		Me.txt_Lib_Etablis.MaxLength = Me.ds_DetailEtablis.crmd_etablissement.lib_etablisColumn.MaxLength
		Me.txt_Adresse_1.MaxLength = Me.ds_DetailEtablis.crmd_etablissement.adresse_1Column.MaxLength
		Me.txt_Adresse_2.MaxLength = Me.ds_DetailEtablis.crmd_etablissement.adresse_2Column.MaxLength
		Me.txt_Adresse_3.MaxLength = Me.ds_DetailEtablis.crmd_etablissement.adresse_3Column.MaxLength
		Me.txt_Code_postal.MaxLength = Me.ds_DetailEtablis.crmd_etablissement.code_postalColumn.MaxLength
		Me.txt_Ville.MaxLength = Me.ds_DetailEtablis.crmd_etablissement.villeColumn.MaxLength
		CType(Me.txt_email, VSTextBox).MaxLength = Me.ds_DetailEtablis.crmd_etablissement.emailColumn.MaxLength
		Me.txt_Etat_Province.MaxLength = Me.ds_DetailEtablis.crmd_etablissement.etat_provinceColumn.MaxLength


		Me.txt_Contact_Principal_Societe.ToolTip = Me._ToolTip
		Me.txt_Contact_Principal_Etablis.ToolTip = Me._ToolTip
		' The country table is read from xml\phone.xml under the startup folder; if the load
		' returns Nothing, the phone and fax fields are left without a country table.
		dt_Telephone = VSPhoneTextBox.LoadCountryTable(Application.StartupPath + "\xml\phone.xml")
		If Not dt_Telephone Is Nothing Then
			Me.txt_Teleph_princip.CountryTable = Me.dt_Telephone
			Me.txt_Teleph_second.CountryTable = Me.dt_Telephone
			Me.txt_FAx.CountryTable = Me.dt_Telephone

		End If
	End Sub

	''' <summary>
	''' Each entry pairs a category number with a control name; controls are referenced by their
	''' name as a string, so renaming a control will not be caught by the compiler.
	''' </summary>
	Private Function Formulaire_Plug_Habilitation() As List(Of claStoElement)
		Dim Lst_Items As New List(Of claStoElement)

		' Categorie 100: INFO SOCIETE
		Lst_Items.Add(New claStoElement(100, "txt_Lib_Etablis")) 'Nom Etablissement

		' Categorie 101: ADRESSE
		Lst_Items.Add(New claStoElement(101, "cbo_Pays"))
		Lst_Items.Add(New claStoElement(101, "txt_Adresse_1"))
		Lst_Items.Add(New claStoElement(101, "txt_Adresse_2"))
		Lst_Items.Add(New claStoElement(101, "txt_Adresse_3"))
		Lst_Items.Add(New claStoElement(101, "txt_Code_postal"))
		Lst_Items.Add(New claStoElement(101, "txt_Ville"))
		Lst_Items.Add(New claStoElement(101, "txt_Departement"))
		Lst_Items.Add(New claStoElement(101, "txt_Region"))
		Lst_Items.Add(New claStoElement(101, "txt_Etat_Province"))

		' Categorie 102: COMMUNICATION
		Lst_Items.Add(New claStoElement(102, "txt_Teleph_princip"))
		Lst_Items.Add(New claStoElement(102, "txt_Teleph_second"))
		Lst_Items.Add(New claStoElement(102, "txt_FAx"))
		Lst_Items.Add(New claStoElement(102, "txt_email"))


		' Categorie 103: GEOGRAPHIE ET SEGMENTATION
		Lst_Items.Add(New claStoElement(103, "cbo_Sect_geo"))

		' Categorie 104: INFOS TECHNIQUE
		Lst_Items.Add(New claStoElement(104, "cbo_Type_Etablis"))

		' Categorie 105: ERP INTEGRATION
		Lst_Items.Add(New claStoElement(105, "txt_Cod_Etablis_ERP"))

		' Categorie 106: INFOS FINANCIERES
		Lst_Items.Add(New claStoElement(106, "cbo_Mode_Reglement"))
		Lst_Items.Add(New claStoElement(106, "cbo_Echeance"))

		' Categorie 107: PERSONNEL 
		Lst_Items.Add(New claStoElement(107, "txt_Contact_Principal_Societe"))
		Lst_Items.Add(New claStoElement(107, "txt_Contact_Principal_Etablis"))

		' Categorie 108: INFOS LEGALES
		Lst_Items.Add(New claStoElement(108, "txt_Cod_siren"))
		Lst_Items.Add(New claStoElement(108, "txt_Cod_fin_siret"))

		' Categorie 109: statistique interne
		Lst_Items.Add(New claStoElement(109, "txt_Effectif"))
		' Ambiance is registered under category 110, separate from Effectif's 109.
		Lst_Items.Add(New claStoElement(110, "cbo_Ambiance"))

		Return Lst_Items
	End Function

	''' <summary>
	''' Work is skipped when the relation type is unchanged, unless p_Force is set.
	''' </summary>
	Private Sub Formulaire_Positionne_Habilitation(Optional ByVal p_Force As Boolean = False)
		If p_Force OrElse Me._Formulaire_Type_Relation_Precedent <> Me._Formulaire_Type_Relation Then
			' Restrictions are applied first for the previously recorded relation type with the
			' extra True argument, then for the current type.
			Me._claHab.AppliqueRestrictionFormulaire(Me, Me._Formulaire_Type_Relation_Precedent, True)
			Me._claHab.AppliqueRestrictionFormulaire(Me, Me._Formulaire_Type_Relation)
			' Recording the current type as the previous one makes a repeat call with the same
			' type do nothing.
			Me._Formulaire_Type_Relation_Precedent = Me._Formulaire_Type_Relation

		End If

	End Sub


	'----------------------------------------------------------------------------------------
	' AUTRES PROCEDURES
	'----------------------------------------------------------------------------------------

End Class
