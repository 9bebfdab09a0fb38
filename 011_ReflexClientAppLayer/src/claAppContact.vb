#Region "Imports"
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
#End Region

Public Class claAppContact
	Private _oBag As claBag
	Private _AppModif As claAppModif
	Private _AppCache As claAppCache
	Private _AppMeta As claAppMeta
	Private _DataContact As claDataContact
	Private _DataOpport As claDataOpport
	Private _DataOpportPart As claDataOpportPart
	Private _DataOpportConc As claDataOpportConc
	Private _DataAction As claDataAction
	Private _Id_env As Integer
	Private _Id_user As Integer
	Private _ErrorMsg As String = ""
	Private _oSoundex As claSoundex

	Private _Option_Toutes As Boolean
	Private _Option_Equipe As Boolean

	Private _TableContactUpdated As Boolean = False
	Private _TableSocieteUpdated As Boolean = False

	Public Sub New(ByVal p_oBag As claBag)
		_oBag = p_oBag
		_Id_env = p_oBag.UserProfile.Id_Env
		_Id_user = p_oBag.UserProfile.Id_User
		_AppModif = New claAppModif()
		_AppCache = New claAppCache(_Id_env, _Id_user, True)
		_AppMeta = New claAppMeta(_Id_env, _Id_user, eSchemaTable.crmd_contact)
		_DataContact = New claDataContact(_Id_env)
		_DataOpport = Nothing
		_oSoundex = New claSoundex()
		' Privileges are read once here. Later profile changes are not seen by this instance.
		_Option_Toutes = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_sociétés_toutes)
		_Option_Equipe = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_sociétés_de_mon_équipe)
	End Sub

	Public ReadOnly Property LastRequest() As String
		Get
			' This returns empty until a data object exists.
			If _DataContact Is Nothing Then
				Return ""
			End If
			Return _DataContact.Result_Request
		End Get
	End Property

	Public ReadOnly Property TableContactUpdated() As Boolean
		Get
			Return _TableContactUpdated
		End Get
	End Property
	Public ReadOnly Property TableSocieteUpdated() As Boolean
		Get
			Return _TableSocieteUpdated
		End Get
	End Property
	Public ReadOnly Property ErrorMsg() As String
		Get
			Return _ErrorMsg
		End Get
	End Property
	' ENREGISTREMENT DES PARAMETRES DE CONFIGURATION
	Public Property ListeParam_InclureAnnules() As Boolean
		Get
			Return _ListeParam_InclureAnnules
		End Get
		Set(ByVal Value As Boolean)
			_ListeParam_InclureAnnules = Value
		End Set
	End Property
	Private _ListeParam_InclureAnnules As Boolean = False

	Public Property ListeParam_Filtre() As String
		Get
			Return _ListeParam_Filtre
		End Get
		Set(ByVal Value As String)
			_ListeParam_Filtre = Value
		End Set
	End Property
	Private _ListeParam_Filtre As String = ""

#Region "CONTACT"

	''' <summary>
	''' Called at the start of every write, so ErrorMsg and both flags describe only the last
	''' operation.
	''' </summary>
	Private Sub f_Raz_indicateurs()
		_ErrorMsg = ""
		_TableContactUpdated = False
		_TableSocieteUpdated = False
	End Sub


	Public Sub Fill_Liste_Contacts(ByVal ds As dsContact1)
		ds.Clear()
		_DataContact.Fill_Liste_Contacts(ds)

		' Complément de remplissage, DataLayer de l'application
		Dim row As dsContact1.crmd_contactRow
		For Each row In ds.crmd_contact.Rows
			row.lib_type_relation = _AppCache.LibFix_TypeRelation(row.id_type_relation)
			Set_Filter_Row(row)
		Next

		' AcceptChanges makes the computed columns not count as pending edits.
		ds.AcceptChanges()
	End Sub

	Public Sub Set_Filter_Row(ByVal p_row As dsContact1.crmd_contactRow)
		Dim bEquipe As Boolean = False
		Dim bMien As Boolean = False
		Dim bVisible As Boolean = False

		' Id_Commercial takes precedence. A user with one is never matched on
		' Id_Suivi_Affaire.
		If _oBag.UserProfile.Id_Commercial > 0 Then
			' A row is the user's own when any of the three salesperson slots matches.
			If p_row.id_commercial = _oBag.UserProfile.Id_Commercial _
				Or p_row.id_commercial_2 = _oBag.UserProfile.Id_Commercial _
				Or p_row.id_commercial_3 = _oBag.UserProfile.Id_Commercial Then
				bMien = True
			End If
		ElseIf _oBag.UserProfile.Id_Suivi_Affaire > 0 Then
			If p_row.id_suivi_affaire = _oBag.UserProfile.Id_Suivi_Affaire Then
				bMien = True
			End If
		End If
		If _Option_Equipe Then
			If _oBag.UserProfile.TabEquipeCom.Contains(p_row.id_commercial) _
				OrElse _oBag.UserProfile.TabEquipeCom.Contains(p_row.id_commercial_2) _
				OrElse _oBag.UserProfile.TabEquipeCom.Contains(p_row.id_commercial_3) Then
				bEquipe = True
			End If
		End If
		' With the all-companies privilege every row is visible. filtre_equipe and filtre_mes
		' are still filled for filtering.
		If _Option_Toutes Then
			bVisible = True
		Else
			bVisible = bEquipe Or bMien
		End If

		p_row.filtre_equipe = bEquipe
		p_row.filtre_mes = bMien
		p_row.filtre_visible = bVisible
	End Sub

	Public Sub Fill_Detail_Contact(ByVal ds As dsContact0, ByVal dsMeta As dsMetaData0, ByVal p_id_contact As Integer)
		ds.Clear()
		_DataContact.Fill_Detail_Contact(ds, p_id_contact)
		_AppMeta.Fill_Detail_Meta_data_ByCle(dsMeta, p_id_contact)
	End Sub


	Public Sub New_Detail_Contact(ByVal ds As dsContact0, ByVal dsMeta As dsMetaData0)
		ds.Clear()
		' Creation d'une ligne vide
		Dim row As dsContact0.crmd_contactRow = ds.crmd_contact.Newcrmd_contactRow()
		_DataContact.Init_Row_Contact(row)
		ds.crmd_contact.Addcrmd_contactRow(row)
		' Lecture données Complementaires
		_AppMeta.Init_Detail_Meta_data(dsMeta)
	End Sub


	''' <summary>
	''' Works on the first row of ds. Every failing step rolls back, and the result is that of
	''' Commit.
	''' </summary>
	Public Function Add_Detail_Contact(ByVal ds As dsContact0, ByVal dsMeta As dsMetaData0) As Boolean

		Dim row As dsContact0.crmd_contactRow = ds.crmd_contact.Rows(0)

		' Controles Mineurs et Controles Complementaires (Lecture)
		f_Raz_indicateurs()
		g_DataLayer.BeginTransaction()

		If Not f_Rule_Nom(row) Then g_DataLayer.Rollback() : Return False

		' Contact principal unique pour une société donnée
		' Met à jour les données de suivi dans l'enregistrement d'origine, avant attribution Id
		If Not f_Rule_Contact_Principal_Unique(ds) Then g_DataLayer.Rollback() : Return False

		' Contact principal unique pour un établissement donnée
		' Met à jour les données de suivi dans l'enregistrement d'origine, avant attribution Id
		If Not f_Rule_Contact_Principal_Etablis_Unique(ds) Then g_DataLayer.Rollback() : Return False

		' The id is taken inside the transaction, after the rules have passed. 0 means no id
		' could be reserved.
		row.id_contact = g_DataLayer.GetNextId(eSchemaTable.crmd_contact)
		If row.id_contact = 0 Then g_DataLayer.Rollback() : Return False

		' Metadata and the add trace are keyed on the new id, so they must come after
		' GetNextId.
		If Not _AppMeta.Update_Detail_Meta_data(dsMeta, row.id_contact) Then
			_ErrorMsg = _AppMeta.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If
		' Trace modif
		If Not _AppModif.Trace_Add(eSchemaTable.crmd_contact, row.id_contact) Then
			_ErrorMsg = _AppModif.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If

		' Mise à jour en base
		If Not _DataContact.Update_Detail_Contact(ds) Then g_DataLayer.Rollback() : Return False

		Return g_DataLayer.Commit()

	End Function


	''' <summary>
	''' This runs the same sequence as Add_Detail_Contact, except that the id already exists and
	''' the trace records the changed columns.
	''' </summary>
	Public Function Update_Detail_Contact(ByVal ds As dsContact0, ByVal dsMeta As dsMetaData0) As Boolean

		Dim row As dsContact0.crmd_contactRow = ds.crmd_contact.Rows(0)

		' Controles Mineurs et Controles Complementaires (Lecture)
		f_Raz_indicateurs()
		g_DataLayer.BeginTransaction()
		If Not f_Rule_Nom(row) Then g_DataLayer.Rollback() : Return False

		' Contact principal unique pour une société donnée
		' Met à jour les données de suivi dans l'enregistrement d'origine avant le Trace_update
		If Not f_Rule_Contact_Principal_Unique(ds) Then g_DataLayer.Rollback() : Return False

		' Contact principal unique pour un établissement donné
		' Met à jour les données de suivi dans l'enregistrement d'origine avant le Trace_update
		If Not f_Rule_Contact_Principal_Etablis_Unique(ds) Then g_DataLayer.Rollback() : Return False

		If Not _AppMeta.Update_Detail_Meta_data(dsMeta, row.id_contact) Then
			_ErrorMsg = _AppMeta.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If
		' Trace modif
		If Not _AppModif.Extract_Changes(ds, eSchemaTable.crmd_contact, row.id_contact, "") Then
			_ErrorMsg = _AppModif.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If

		If Not _DataContact.Update_Detail_Contact(ds) Then g_DataLayer.Rollback() : Return False

		Return g_DataLayer.Commit()

	End Function

	''' <summary>
	''' The removal is logical. The trace, the contact row and its metadata change in one
	''' transaction.
	''' </summary>
	Public Function Remove_Contact(ByVal p_id_Contact As Integer) As Boolean
		f_Raz_indicateurs()
		g_DataLayer.BeginTransaction()

		' A contact still referenced is never marked deleted. The reference counts run before
		' any write.
		If Not f_Rule_Zero_References(p_id_Contact) Then g_DataLayer.Rollback() : Return False

		' Marquer la ligne en supprimé en base pour cette table
		If Not _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_contact, p_id_Contact) Then
			_ErrorMsg = _AppModif.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If
		If Not _DataContact.Remove_Contact(p_id_Contact) Then g_DataLayer.Rollback() : Return False
		If Not _AppMeta.Remove_Meta_data_ByCle(p_id_Contact) Then
			_ErrorMsg = _AppMeta.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If
		Return g_DataLayer.Commit()
	End Function
	''' <summary>
	''' This mirrors Remove_Contact in the same order.
	''' </summary>
	Public Function UnRemove_Contact(ByVal p_id_Contact As Integer) As Boolean
		f_Raz_indicateurs()
		g_DataLayer.BeginTransaction()

		If Not f_Rule_UnRemove(p_id_Contact) Then g_DataLayer.Rollback() : Return False

		' Restaurer la ligne en supprimé en base pour cette table
		If Not _AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_contact, p_id_Contact) Then
			_ErrorMsg = _AppModif.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If
		If Not _DataContact.UnRemove_Contact(p_id_Contact) Then g_DataLayer.Rollback() : Return False
		If Not _AppMeta.UnRemove_Meta_data_ByCle(p_id_Contact) Then
			_ErrorMsg = _AppMeta.ErrorMsg
			g_DataLayer.Rollback()
			Return False
		End If

		Return g_DataLayer.Commit
	End Function


	Public Function Get_Nom_Prenom_Contact(ByVal ds As dsContact1, ByVal Id_Contact As Integer) As String
		Dim row As dsContact1.crmd_contactRow = ds.crmd_contact.FindByid_contact(Id_Contact)
		If row Is Nothing Then
			Return ""
		End If
		Return row.nom_prenom_contact
	End Function
	Public Function Get_ColumnList() As ArrayList
		Return _DataContact.Get_ColumnList
	End Function


	Private Function f_Rule_Nom(ByVal p_row As dsContact0.crmd_contactRow) As Boolean
		' ------------------ REGLE ---------------------
		' Effectue le controle d'unicité sur le libéllé
		Dim i As Integer = 1
		Dim Boucles As Integer = 0
		'--- Contrôle Manquant : "Nom requis"
		If p_row.nom.Trim.Length = 0 Then
			' A blank name is replaced by the first free numbered label: if "Contact 1" and
			' "Contact 2" already exist, the row becomes "Contact 3". i starts at 1 only to
			' enter the loop, and the loop stops once the lookup returns id 0. A non-blank
			' name is kept as typed.
			While i > 0
				Boucles += 1
				p_row.nom = g_Local.GetText("_#0008", "Contact") _
				 & " " & Boucles.ToString
				' A failed lookup aborts the save. Every caller then rolls back.
				If Not _DataContact.GetId_ByNom(p_row.nom) Then Return False
				i = _DataContact.Result_Id
			End While
		End If
		'--- Calcul le soundex
		p_row.soundex = _oSoundex.CalcSpellingSoundex(p_row.nom & " " & p_row.prenom _
		, p_row.crmd_contactTable.soundexColumn.MaxLength)
		Return True

	End Function

	Private Function f_Rule_Contact_Principal_Unique(ByVal ds As dsContact0) As Boolean
		Dim principalOriginal As Boolean
		Dim rowOtherPrincipal_2_IdContact As Integer
		Dim CodeColonne As Integer
		Dim rowOriginalIdSoc As Integer

		Dim row As dsContact0.crmd_contactRow = ds.crmd_contact.Rows(0)
		' ----- traitement du Contact principal de la société -----
		' recherche si un autre contact est concerné par le changement \\
		' garde en Original si le contact courant était principal
		If row.HasVersion(DataRowVersion.Original) Then
			rowOriginalIdSoc = row("id_societe", DataRowVersion.Original)
			principalOriginal = row("principal", DataRowVersion.Original)
		Else
			rowOriginalIdSoc = 0
			principalOriginal = False
		End If
		' identifie le changement de l'état de principal \\
		If rowOriginalIdSoc <> row.id_societe _
			Or principalOriginal <> row.principal Then
			' This tells the caller that the company's main-contact state may have changed,
			' even when nothing else is written.
			_TableSocieteUpdated = True
		End If 'modif
		' rien de spécial à traiter \\
		'   si le contact n'est pas recorienté a principal
		'   si le contact était et reste principal sur une même société
		If row.principal = False Then
			Return True
		End If
		If rowOriginalIdSoc = row.id_societe _
			And principalOriginal Then
			Return True
		End If

		' trouve le contact principal possible d'une autre société \\
		If Not _DataContact.Get_Contact_Principal(row.id_societe) Then Return False
		rowOtherPrincipal_2_IdContact = _DataContact.Result_Id

		If rowOtherPrincipal_2_IdContact > 0 Then
			' trace la nullification du principal dans l'historique de modif
			CodeColonne = _AppModif.ColumnName_2_IdColumn(ds, "principal")
			If Not _AppModif.Trace_Update(eSchemaTable.crmd_contact, CodeColonne, rowOtherPrincipal_2_IdContact, True) Then
				_ErrorMsg = _AppModif.ErrorMsg
				Return False
			End If
			' nullifie le principal a false pour le contact principal de la nouvelle societe
			If Not _DataContact.Update_Column_ByIdContact(rowOtherPrincipal_2_IdContact, "principal", False) Then Return False
			' Another contact's row was written directly, so lists holding that contact need
			' reloading.
			_TableContactUpdated = True
		End If
		Return True
	End Function
	''' <summary>
	''' This is the same rule as f_Rule_Contact_Principal_Unique, keyed on id_etablissement and
	''' principal_etablis. A change here also raises _TableSocieteUpdated.
	''' </summary>
	Private Function f_Rule_Contact_Principal_Etablis_Unique(ByVal ds As dsContact0) As Boolean
		Dim principalOriginal As Boolean
		Dim rowOtherPrincipal_2_IdContact As Integer
		Dim CodeColonne As Integer
		Dim rowOriginalIdEtab As Integer

		Dim row As dsContact0.crmd_contactRow = ds.crmd_contact.Rows(0)
		' ----- traitement du Contact principal de l'établissement -----
		' recherche si un autre contact est concerné par le changement \\
		' garde en Original si le contact courant était principal
		If row.HasVersion(DataRowVersion.Original) Then
			rowOriginalIdEtab = row("id_etablissement", DataRowVersion.Original)
			principalOriginal = row("principal_etablis", DataRowVersion.Original)
		Else
			rowOriginalIdEtab = 0
			principalOriginal = False
		End If
		' identifie le changement de l'état de principal \\
		If rowOriginalIdEtab <> row.id_etablissement _
			Or principalOriginal <> row.principal_etablis Then
			_TableSocieteUpdated = True
		End If 'modif
		' rien de spécial à traiter \\
		'   si le contact n'est pas recorienté a principal
		'   si le contact était et reste principal sur un même établissement
		If row.principal_etablis = False Then
			Return True
		End If
		If rowOriginalIdEtab = row.id_etablissement _
			And principalOriginal Then
			Return True
		End If

		' trouve le contact principal possible d'un autre établissement \\
		If Not _DataContact.Get_Contact_Principal_Etablis(row.id_etablissement) Then Return False
		rowOtherPrincipal_2_IdContact = _DataContact.Result_Id

		If rowOtherPrincipal_2_IdContact > 0 Then
			' trace la nullification du principal dans l'historique de modif
			CodeColonne = _AppModif.ColumnName_2_IdColumn(ds, "principal_etablis")
			If Not _AppModif.Trace_Update(eSchemaTable.crmd_contact, CodeColonne, rowOtherPrincipal_2_IdContact, True) Then
				_ErrorMsg = _AppModif.ErrorMsg
				Return False
			End If
			' nullifie le principal a false pour le contact principal du nouvel établissement
			If Not _DataContact.Update_Column_ByIdContact(rowOtherPrincipal_2_IdContact, "principal_etablis", False) Then Return False
			_TableContactUpdated = True
		End If
		Return True
	End Function


	''' <summary>
	''' The checks run in a fixed order: opportunities, competitors, partners, actions. The
	''' first non-zero count stops the deletion with its message. A count of 1 takes the
	''' singular text, and more fills %1, e.g. 3 actions gives "Il existe 3 Actions pour ce
	''' contact.".
	''' </summary>
	Private Function f_Rule_Zero_References(ByVal p_Id_Contact As Integer) As Boolean
		' Contrôle : "Impossible de supprimer car des opportunités utilisent le contact"

		If _DataOpport Is Nothing Then _DataOpport = New claDataOpport(_Id_env)
		If Not _DataOpport.Count_ByIdContact(p_Id_Contact) Then Return False
		Dim count As Integer = _DataOpport.Result_Count
		If count = 1 Then
			_ErrorMsg = g_Local.GetText("_#0038", "Contact principal d'une opportunité.")
			Return False
		ElseIf count > 1 Then
			_ErrorMsg = g_Local.GetText("_#0039", "Contact principal de %1 opportunités.", count.ToString)
			Return False
		End If

		' Contrôle : "Impossible de supprimer ce contact car exploité par des concurrents"

		If _DataOpportConc Is Nothing Then _DataOpportConc = New claDataOpportConc(_Id_env)
		If Not _DataOpportConc.Count_ByContact(p_Id_Contact) Then Return False
		count = _DataOpportConc.Result_Count
		If count = 1 Then
			_ErrorMsg = g_Local.GetText("_#0040", "Contact principal d'une concurrence sur une opportunité.")
			Return False
		ElseIf count > 1 Then
			_ErrorMsg = g_Local.GetText("_#0041", "Contact principal d'une concurrence sur %1 opportunités.", count.ToString)
			Return False
		End If

		' Contrôle : "Impossible de supprimer ce contact car exploité par des partenaires"

		If _DataOpportPart Is Nothing Then _DataOpportPart = New claDataOpportPart(_Id_env)
		If Not _DataOpportPart.Count_ByContact(p_Id_Contact) Then Return False
		count = _DataOpportPart.Result_Count
		If count = 1 Then
			_ErrorMsg = g_Local.GetText("_#0042", "Contact principal d'un partenariat sur une opportunité.")
			Return False
		ElseIf count > 1 Then
			_ErrorMsg = g_Local.GetText("_#0043", "Contact principal d'un partenariat sur %1 opportunités.", count.ToString)
			Return False
		End If

		' Contrôle : Il existe des actions pour ce contact

		If _DataAction Is Nothing Then _DataAction = New claDataAction(_Id_env, eSchemaContexteAction.contact)
		If Not _DataAction.Count_ByIdcle(p_Id_Contact) Then Return False
		count = _DataAction.Result_Count
		If count = 1 Then
			_ErrorMsg = g_Local.GetText("_#0079", "Il existe 1 Action pour ce contact.")
			Return False
		ElseIf count > 1 Then
			_ErrorMsg = g_Local.GetText("_#0080", "Il existe %1 Actions pour ce contact.", count.ToString)
			Return False
		End If

		Return True
	End Function

	Private Function f_Rule_UnRemove(ByVal Id_contact As Integer) As Boolean
		Return True
	End Function

#End Region


#Region "Liste Paramétrable"

	Public Function ListeParam_Get_table_Groupes() As ReflexClient.StorageArea.dsListeConfig.dtListeGroupeDataTable
		' crée les regroupements de champs
		Dim dt_groupe As New ReflexClient.StorageArea.dsListeConfig.dtListeGroupeDataTable
		Dim nrow As dsListeConfig.dtListeGroupeRow
		With dt_groupe
			' Contact
			nrow = .NewRow()
			' Fields refer to these GroupName values. Position sets the display order 1 to 8.
			nrow.GroupName = "G1"
			nrow.LongName = g_Local.GetText("_#0008", "Contact")
			nrow.ParentName = ""
			nrow.Position = 1
			.Rows.Add(nrow)

			nrow = .NewRow()
			nrow.GroupName = "meta"
			nrow.LongName = g_Local.GetText("_#0365", "Données complémentaires contact")
			nrow.ParentName = ""
			nrow.Position = 2
			.Rows.Add(nrow)

			nrow = .NewRow()
			nrow.GroupName = "soc"
			nrow.LongName = g_Local.GetText("_#0249", "Société")
			nrow.ParentName = ""
			nrow.Position = 3
			.Rows.Add(nrow)

			nrow = .NewRow()
			nrow.GroupName = "adr_soc"
			nrow.LongName = g_Local.GetText("_#0361", "Adresse société")
			nrow.ParentName = ""
			nrow.Position = 4
			.Rows.Add(nrow)

			nrow = .NewRow()
			nrow.GroupName = "meta_soc"
			nrow.LongName = g_Local.GetText("_#0366", "Données complémentaires société")
			nrow.ParentName = ""
			nrow.Position = 5
			.Rows.Add(nrow)

			nrow = .NewRow()
			nrow.GroupName = "eta"
			nrow.LongName = g_Local.GetText("_#0009", "Etablissement")
			nrow.ParentName = ""
			nrow.Position = 6
			.Rows.Add(nrow)

			nrow = .NewRow()
			nrow.GroupName = "adr_eta"
			nrow.LongName = g_Local.GetText("_#0362", "Adresse Etablissement")
			nrow.ParentName = ""
			nrow.Position = 7
			.Rows.Add(nrow)

			nrow = .NewRow()
			nrow.GroupName = "grp"
			nrow.LongName = g_Local.GetText("_#0017", "Groupe")
			nrow.ParentName = ""
			nrow.Position = 8
			.Rows.Add(nrow)
		End With
		Return dt_groupe
	End Function

	Public Function ListeParam_Get_table_Champs() As ReflexClient.StorageArea.dsListeConfig.dtListeChampDataTable
		' crée les champs et charge ceux des champs disponible pour ce type d'objet
		Dim ds As New dsListeConfig
		' crée une object App_Meta de type société
		Dim appMeta_contact_soc As New claAppMeta(_Id_env, _Id_user, eSchemaTable.crmd_societe)
		Dim NomFichier As String = "listechampcontact_"
		' The file name carries the language, e.g. language "fr" reads
		' xml\listechampcontact_fr.xml.
		Dim strFileName As String = Application.StartupPath & "\xml\" & NomFichier & g_Local.Language & ".xml"
		If VB.Dir(strFileName) = "" Then
			' A missing file shows a message and returns an empty field table, not Nothing.
			MsgBox(g_Local.GetText("_#0248", "Chargement impossible des champs : Le fichier %1 n'existe pas", strFileName), MsgBoxStyle.Critical, "")
			Return ds.dtListeChamp
		End If
		' Lecture des champs dans le fichier XML
		ds.ReadXml(strFileName)
		' Supprime les espaces en fin de chaque NAme
		ds.dtListeChamp.TrimNames()
		'ajoute les champs predefini meta
		_AppMeta.ListeParam_Get_table_Champs(ds.dtListeChamp, eSchemaTable.crmd_contact, "meta")
		'ajoute les champs predefini meta_soc
		appMeta_contact_soc.ListeParam_Get_table_Champs(ds.dtListeChamp, eSchemaTable.crmd_societe, "meta_soc")
		' Metadata fields use the group names "meta" and "meta_soc". These must match
		' GroupName in ListeParam_Get_table_Groupes.
		Return ds.dtListeChamp
	End Function

	Public Sub ListeParam_Init_table_Champs(ByRef p_dt_champs As dsListeConfig.dtListeChampDataTable)
		' Default visible columns, shown in positions 0 to 9.
		p_dt_champs.SelectField("lib_civilite", 0)
		p_dt_champs.SelectField("nom_prenom", 1)
		p_dt_champs.SelectField("lib_titre", 2)
		p_dt_champs.SelectField("telephone_1", 3)
		p_dt_champs.SelectField("principal", 4)
		p_dt_champs.SelectField("lib_societe", 5)
		p_dt_champs.SelectField("lib_type_relation", 6)
		p_dt_champs.SelectField("teleph_princip", 7)
		p_dt_champs.SelectField("lib_departement", 8)
		p_dt_champs.SelectField("lib_pays", 9)
	End Sub

	Public Function ListeParam_Get_SortFieldName() As String()
		' The bound is 2, so the array has 3 entries.
		Dim TabKey(2) As String
		TabKey(0) = "nom"
		TabKey(1) = "prenom"
		TabKey(2) = "0"
		Return TabKey
	End Function
	Public Function ListeParam_Get_BreakFieldName() As String
		Return "0"
	End Function

	Public Function ListeParam_Get_SelectFieldName() As String()
		' The bound is 9, so the array has 10 entries. Entry 7 holds three column names joined
		' by ';'.
		Dim TabKey(9) As String
		TabKey(0) = "nom"
		TabKey(1) = "prenom"
		TabKey(2) = "email_pro"
		TabKey(3) = "id_titre"
		TabKey(4) = "id_service"
		TabKey(5) = "id_contact"
		TabKey(6) = "id_societe"
		TabKey(7) = "id_commercial;id_commercial_2;id_commercial_3"
		TabKey(8) = "code_departem_fr"
		TabKey(9) = "cod_pays"
		Return TabKey
	End Function

	' Obtenir le nombre de ligne a paginer
	Public Function ListeParam_Get_RowCount(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable) As Integer
		f_ListeParam_Parametrer_Data(dt_Champs)
		' Lance la requete de count
		If _DataContact.Fill_Liste_Parametrable_Contacts(Nothing, eDemandeRequeteSQL.renvoyer_Count) Then
			Return _DataContact.Result_Count
		Else : Return 0
		End If
	End Function

	' Lancer la query sélect pour remplir la liste avec la page a afficher
	Public Sub ListeParam_Fill_Liste(ByVal ds_Liste As DataSet, ByVal dt_Champs As dsListeConfig.dtListeChampDataTable, ByVal p_Demande_Requete As eDemandeRequeteSQL)

		Dim TraiteLibFix As Boolean = False
		Dim TraiteTypeRelation As Boolean = False
		Dim TraitePotentiel As Boolean = False

		f_ListeParam_Parametrer_Data(dt_Champs)
		' Lance la query Et Rempli La liste
		_DataContact.Fill_Liste_Parametrable_Contacts(ds_Liste, p_Demande_Requete)
		' Label columns are filled only when rows are returned. Other request kinds stop here.
		If p_Demande_Requete <> eDemandeRequeteSQL.renvoyer_Enregistrements Then Exit Sub

		If dt_Champs.FieldChecked("lib_type_relation") Then
			'--- Champ à afficher
			TraiteTypeRelation = True
			TraiteLibFix = True
			'--- Ajouter une colonne pour lib_fix
			ds_Liste.Tables(0).Columns.Add("lib_type_relation")
		End If

		If dt_Champs.FieldChecked("lib_potentiel") Then
			'--- Champ à afficher
			TraitePotentiel = True
			TraiteLibFix = True
			'--- Ajouter une colonne pour lib_fix
			ds_Liste.Tables(0).Columns.Add("lib_potentiel")
		End If

		If TraiteLibFix Then
			Dim drnn As DataRow
			For Each drnn In ds_Liste.Tables(0).Rows
				'--- Remplissage lib_fix si présent dans process
				If TraiteTypeRelation Then
					drnn("lib_type_relation") = _AppCache.LibFix_TypeRelation(CInt(drnn("id_type_relation")))
				End If
				If TraitePotentiel Then
					' id_potentiel is selected only when lib_potentiel is checked. This is the
					' same condition that enables this branch.
					drnn("lib_potentiel") = _AppCache.LibFix_potentiel(CInt(drnn("id_potentiel")))
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' Count and fill share _DataContact's settings, so this runs before each query.
	''' </summary>
	Private Sub f_ListeParam_Parametrer_Data(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable)
		Dim appSoc As New claAppSociete(_oBag)
		' These ids are selected even when not shown, because labels, filtering and row
		' actions need them.
		dt_Champs.RequireField("id_contact")
		dt_Champs.RequireField("id_societe")
		dt_Champs.RequireField("id_etablissement")
		dt_Champs.RequireField("annule")
		dt_Champs.RequireField("id_type_relation")
		'--- Sert à afficher lib_type_relation,
		If dt_Champs.FieldChecked("lib_potentiel") Then
			'--- Champ à afficher
			dt_Champs.RequireField("id_potentiel")
		End If
		' parametre l'objet de donnees avant la requete \\
		With _DataContact
			.dt_Champs = dt_Champs
			.ListeParam_Filtre = _ListeParam_Filtre
			' The company privilege filter on alias "so" is combined with the user filter, so
			' the list follows company visibility.
			CalreVo.Kernel.SqlTools.addAnd( _
				 .ListeParam_Filtre, _
				 appSoc.Get_Filter_Privilege_String("so") _
			)
			.ListeParam_InclureAnnules = _ListeParam_InclureAnnules
		End With
	End Sub

#End Region


#Region "Picker"
	Public Sub Fill_Picker_Generique(ByRef ds As DataSet, ByVal p_Nom_Table As String, ByVal p_Id_Table As Integer, ByVal p_Filtre As String)
		'---------------------------------------
		' Retourne un dataset table automatique
		' ou fixe en configuration.
		' Séquence le DataLayer avec app_cache
		'---------------------------------------
		ds = New DataSet

		Select Case p_Nom_Table
			Case "crmd_contact"
				'--- Bug #784 
				Fill_Liste_CodeLibelle_Contact(ds)
			Case "crmp_departem_fr"
				Dim dataGeo As New claDataGeo(_Id_env)
				dataGeo.Fill_Liste_CodeLibelle_Departements(ds)
			Case "crmp_region_fr"
				Dim dataGeo As New claDataGeo(_Id_env)
				dataGeo.Fill_Liste_CodeLibelle_Regions(ds)
			Case "crmp_pays"
				Dim dataGeo As New claDataGeo(_Id_env)
				dataGeo.Fill_Liste_CodeLibelle_Pays(ds)
			Case "libfix_typerelation"
				'--- Table FIX en saisie picker
				_AppCache.Fill_Liste_CodeLibelle_TypeRelation(ds)
			Case "libfix_potentiel"
				'--- Table FIX en saisie picker
				_AppCache.Fill_Liste_CodeLibelle_Potentiel(ds)
			Case "crmp_meta_list_elt"
				Dim dataMeta As New claDataMeta(_Id_env)
				dataMeta.Fill_Liste_CodeLibelle(ds, p_Id_Table)
			' Any other name goes to the generic loader. p_Filtre is used only here, and
			' p_Id_Table only for meta lists.
			Case Else
				Dim dataGen As New claDataGenerique(_Id_env)
				dataGen.Fill_Liste_CodeLibelle(ds, p_Nom_Table, p_Filtre)
		End Select

	End Sub

	Public Sub Fill_Liste_CodeLibelle_Contact(ByVal ds As DataSet)
		'--- Bug #784 
		ds.Clear()
		_DataContact.Fill_Liste_CodeLibelle(ds)

	End Sub

#End Region


End Class
