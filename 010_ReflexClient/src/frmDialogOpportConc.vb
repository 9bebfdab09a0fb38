' A modal dialog for creating or editing one row of the crmd_opport_conc table, holding its
' subject, competition level, estimated amount, memo, company and contact. The constructor builds
' the dataset, localises the labels, fills the level combo and binds the fields. The caller then
' sets the public ids and list datasets and calls Formulaire_Configurer, which either creates a
' blank row or loads the existing one. Company and contact are picked through separate picker
' forms and written straight into the row. OnClosing decides from the button flags whether to
' discard or save, and cancels the close when saving fails.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports CalreVo.DataLayer
Imports CalreVo.Controls

Public Class frmDialogOpportConc
  Inherits System.Windows.Forms.Form

  ' RAPPEL des codes ERREUR utilisés dans ce FORMULAIRE 
  '   Erreurs systèmes usuelles de 1 à 999 ET de 2000 à 999999
  '   Erreurs fonctionnelles de 1001 à 1999

  ''' <summary> Id Opport </summary>
  Public _Id_Opport As Int32 = 0

  ''' <summary> Id Opport_Conc </summary>
  Public _Id_Opport_conc As Int32 = 0

  ''' <summary> Id de la societe choisie par l'utilisateur pour le zoom </summary>
  Public _Id_Societe_Zoom As Int32 = 0

  ''' <summary> Id du contact zoom </summary>
  Public _Id_Contact_Zoom As Int32 = 0

  ''' <summary> Liste des Sociétés </summary>
  Public ds_ListeSociete As dsSociete1

  ''' <summary> Liste des Contacts </summary>
  Public ds_ListeContact As dsContact1

  ' Déclaration des classes et des variables generales
  Private _oBag As claBag

  ' Déclaration des variables generales
  Private ds_DetailOpportConc As dsOpportConc0
  ''' <summary>
  ''' The single row of the table, taken as Rows(0) after a create or fill; the picker handlers
  ''' write id_societe and id_contact into it directly, outside the data bindings.
  ''' </summary>
  Private row_DetailOpportConc As dsOpportConc0.crmd_opport_concRow

  Private _App_OpportConc As claAppOpportConc
  Private _App_Societe As claAppSociete
  Private _App_Contact As claAppContact

  ''' <summary>
  ''' Lowered while the row is being built, saved or rejected and raised afterwards; every picker
  ''' button handler exits while it is False.
  ''' </summary>
  Private _FormulaireCharge As Boolean = False
  ''' <summary>
  ''' Inactive until Formulaire_Configurer succeeds, then Creation or Modification; OnClosing and
  ''' the save routine branch on it.
  ''' </summary>
  Private _ModeSaisie As eModeSaisie
  ''' <summary>
  ''' Set only after a successful add or update, and read by OnClosing to choose between the OK and
  ''' Ignore results.
  ''' </summary>
  Private _SaisieEnregistree As Boolean = False
  ''' <summary>
  ''' This flag and the next are set just before Me.Close() and tell OnClosing how the close
  ''' started; closing through the title bar sets neither.
  ''' </summary>
  Private _Btn_OK_clic As Boolean = False
  Private _Btn_Escape_clic As Boolean = False

  Private _ToolTip As New ToolTip
  ''' <summary>
  ''' Used by the validation step to check the VSTextBox controls of the form.
  ''' </summary>
  Private _oVSCtlManager As New VSCtlManager

  Public Sub New()
    InitializeComponent()

    Formulaire_Initialiser()
  End Sub

  ''' <summary>
  ''' Escape is handled like the Annuler button: it raises the same flag, so OnClosing discards the
  ''' entry.
  ''' </summary>
  Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
    If e.KeyCode = Keys.Escape Then
      _Btn_Escape_clic = True
      Me.Close()
    End If
  End Sub

  ''' <summary>
  ''' Closing by Escape or Annuler discards the entry and gives Abort, and so does any close other
  ''' than OK during creation. Every other close tries to save, asking for confirmation unless OK
  ''' was clicked. For example, editing, then closing by the title bar and answering No, rejects the
  ''' edits and ends with Ignore. A failed validation or save keeps the dialog open.
  ''' </summary>
  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    If _Btn_Escape_clic Then
      Opport_conc_Saisie_Abandonner()
      Me.DialogResult = Windows.Forms.DialogResult.Abort
      Exit Sub
    End If

    If Not _Btn_OK_clic Then
      If _ModeSaisie = eModeSaisie.Creation Then
        Opport_conc_Saisie_Abandonner()
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Exit Sub
      End If
    End If

    If Opport_conc_Saisie_Enregistrer(Not _Btn_OK_clic) Then
      ' OK only when something was written to the database; a declined save or an unchanged record
      ' gives Ignore.
      Me.DialogResult = CType(IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Ignore), DialogResult)
      ' Only the company zoom is acted on here; _Id_Contact_Zoom stays in its public field.
      If _Id_Societe_Zoom > 0 Then frmMain.DefInstance.Societe_show_formulaire_detail()
    Else
      ' The flags and zoom ids are cleared, so a later close does not reuse an aborted OK or zoom
      ' request.
      _Btn_OK_clic = False
      _Id_Societe_Zoom = 0 : _Id_Contact_Zoom = 0
      e.Cancel = True
    End If
  End Sub

  ''' <summary>
  ''' The combo gets its list before Formulaire_Plug_Champs binds it to id_niv_concur, so the bound
  ''' id has values to match against.
  ''' </summary>
  Private Sub Formulaire_Initialiser()

    _ToolTip.AutomaticDelay = 300
    _ToolTip.ShowAlways = True

    _ModeSaisie = eModeSaisie.Inactive

    ' Initialiser les Datasets

    ds_DetailOpportConc = New dsOpportConc0
    ds_DetailOpportConc.crmd_opport_conc.IdentifyColumns()

    Formulaire_Localiser()

    Formulaire_Charger_ComboBox()

    Formulaire_Plug_Champs()

  End Sub

  ''' <summary>
  ''' Resets the per-display state and recreates the application objects on each call. It returns
  ''' False when creation is refused or the record cannot be found, in which case the dialog should
  ''' not be shown. Creation reads _Id_Opport and modification reads _Id_Opport_conc, so these must
  ''' be set before the call.
  ''' </summary>
  Public Function Formulaire_Configurer(ByVal p_Bag As claBag _
                                      , ByVal p_Mode As eModeSaisie _
                                      ) As Boolean

    ' Initialiser ici les propriétés, préparer de formulaire à l'affichage

    _oBag = p_Bag

    ' Init des variables 
    _SaisieEnregistree = False
    _Btn_OK_clic = False
    _Btn_Escape_clic = False
    _Id_Societe_Zoom = 0
    _Id_Contact_Zoom = 0

    ' Initialisation des Apps
    _App_OpportConc = New claAppOpportConc(g_WinUser.ID_Env, g_WinUser.ID_User)
    _App_Societe = New claAppSociete(_oBag)
    _App_Contact = New claAppContact(_oBag)

    ' Initialiser le mode de saisie
    If p_Mode = eModeSaisie.Creation Then
      Return Opport_conc_Saisie_Initialiser()
    Else
      Return Opport_conc_Saisie_Charger()
    End If

  End Function

  Private Sub Formulaire_Localiser()

    'Libellés Champs
    txt_Objet_conc.LabelText = g_Local.GetText("_#0129", "Objet")
    txt_Lib_Societe.LabelText = g_Local.GetText("_#0286", "Societé")
    txt_Lib_Contact.LabelText = g_Local.GetText("_#0041", "Contact")
    cbo_Niv_concur.LabelText = g_Local.GetText("_#0444", "Niveau de concurrence")
    txt_Montant_eval.LabelText = g_Local.GetText("_#0174", "Montant estimé")
    txt_Memo_conc.LabelText = g_Local.GetText("_#0445", "Mémo")

    'Libellés Boutons
    btn_OK.Text = g_Local.GetText("_#0368", "OK")
    btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")

    ' The amount field shows the application's currency symbol as its unit.
    txt_Montant_eval.RightUnit = g_AppLayer.Symb_Devise

  End Sub

  ''' <summary>
  ''' Only four columns are bound. Company and contact are held as ids on the row, and their labels
  ''' are set as text by the load and picker code.
  ''' </summary>
  Private Sub Formulaire_Plug_Champs()

    txt_Objet_conc.BindData(ds_DetailOpportConc, "crmd_Opport_conc.objet_conc")
    cbo_Niv_concur.BindData(ds_DetailOpportConc, "crmd_Opport_conc.id_niv_concur")
    txt_Montant_eval.BindData(ds_DetailOpportConc, "crmd_Opport_conc.montant_eval")
    txt_Memo_conc.BindData(ds_DetailOpportConc, "crmd_Opport_conc.memo_conc")

    txt_Lib_Societe.ToolTip = _ToolTip
    txt_Lib_Contact.ToolTip = _ToolTip

  End Sub

  Private Sub Formulaire_Charger_ComboBox()

    'NivConcur
    With cbo_Niv_concur
      .DataSource = g_AppCache.ds_NivConcur.crmp_niv_concur
      .DisplayMember = "lib_niv_concur"
      .ValueMember = "id_niv_concur"
    End With

  End Sub

  ''' <summary>
  ''' The left (zoom) buttons are enabled only when an id is set. The contact's right (picker)
  ''' button needs a company, because the contact picker is filtered by id_societe. With id_societe
  ''' = 0, for example, the company zoom and the contact picker are both disabled.
  ''' </summary>
  Private Sub Formulaire_Verrouiller_Picker()
    txt_Lib_Societe.LbtnEnabled = row_DetailOpportConc.id_societe > 0
    txt_Lib_Contact.LbtnEnabled = row_DetailOpportConc.id_contact > 0
    txt_Lib_Contact.RbtnEnabled = row_DetailOpportConc.id_societe > 0
  End Sub

  '----------------------------------------------------------------------------------------
  ' Procedures liées à l'entité de base
  '----------------------------------------------------------------------------------------

  Private Function Opport_conc_Saisie_Initialiser() As Boolean

    ' Blindage 
    If g_AppCache.ds_NivConcur.crmp_niv_concur.Rows.Count = 0 Then
      ' Without any competition level the combo has nothing to select, so creation is refused
      ' before a row is made.
      Dim sTitre As String = g_Local.GetText("_#0183", "Création d'une concurrence")
      Dim sMsg As String = g_Local.GetText("_#0058", "Création impossible") & " : " & g_Local.GetText("_#0184", "La table des niveaux de concurrence est vide")
      MsgBox(sMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, sTitre)
      Return False
    End If

    _FormulaireCharge = False

    ' Créer une opportunité et son détail vierges
    _App_OpportConc.New_Detail_opport_conc(ds_DetailOpportConc, _Id_Opport)
    ' New_Detail_opport_conc is expected to leave exactly one new row in the table.
    row_DetailOpportConc = ds_DetailOpportConc.crmd_opport_conc.Rows(0)

    Opport_conc_Saisie_Charger_Complements()

    _ModeSaisie = eModeSaisie.Creation

    _FormulaireCharge = True

    ' Moves the binding manager onto the row so the bound controls show it.
    BindingContext.Item(ds_DetailOpportConc.crmd_opport_conc).Position = 0

    Formulaire_Verrouiller_Picker()

    ' Affecter le caption définitif
    Me.Text = g_Local.GetText("_#0185", "Nouvelle Concurrence")
    Me.ActiveControl = txt_Objet_conc

    Return True

  End Function

  Private Function Opport_conc_Saisie_Charger() As Boolean

    ' Bloquer tout rafraichissement
    _FormulaireCharge = False

    _App_OpportConc.Fill_Detail_opport_conc(ds_DetailOpportConc, _Id_Opport_conc)

    ' The record may have been deleted meanwhile; the dialog hides itself and reports failure to
    ' the caller.
    If ds_DetailOpportConc.crmd_opport_conc.Rows.Count = 0 Then
      ' L'entité de base n'existe plus en base
      ' Elle a été peut-être supprimée par un processus concurrent

      MsgBox("Internal Error : 'Opport Conc' Not Found", MsgBoxStyle.Critical)

      ' Cacher ce formulaire
      If Me.Visible Then Me.Hide()

      Return False
    End If

    ' Charger la Row (en lecture seule)
    row_DetailOpportConc = ds_DetailOpportConc.crmd_opport_conc.Rows(0)

    Opport_conc_Saisie_Charger_Complements()

    ' Switch OK
    _ModeSaisie = eModeSaisie.Modification

    ' Charger la Row (en lecture+écriture)
    _FormulaireCharge = True
    ' Makes the loaded values the baseline, so HasChanges and RejectChanges later concern only the
    ' user's edits. In creation this is not done, so the new row stays Added, and rejecting it
    ' removes it.
    ds_DetailOpportConc.AcceptChanges()

    BindingContext.Item(ds_DetailOpportConc.crmd_opport_conc).Position = 0

    Formulaire_Verrouiller_Picker()

    ' The caption ends with the record id, for example "Concurrence #42".
    Me.Text = g_Local.GetText("_#0186", "Concurrence") & " #" & row_DetailOpportConc.id_opport_conc
    Return True

  End Function

  ''' <summary>
  ''' The labels are looked up in ds_ListeSociete and ds_ListeContact, which the caller must assign
  ''' before configuring the form.
  ''' </summary>
  Private Sub Opport_conc_Saisie_Charger_Complements()
    txt_Lib_Societe.BoxText = _App_Societe.Get_Lib_Societe(ds_ListeSociete, row_DetailOpportConc.id_societe)
    txt_Lib_Contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, row_DetailOpportConc.id_contact)
  End Sub

  ''' <summary>
  ''' Mandatory-field checks on the VSTextBox controls are the only validation performed.
  ''' </summary>
  Private Function Opport_conc_Saisie_Valider() As Boolean

    'Contrôle 1 : tous les champs obligatoires sont renseignés ?
    If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then Return False

    Return True

  End Function

  ''' <summary>
  ''' True lets the close go on, whether the entry was saved, declined or unchanged; False keeps the
  ''' dialog open. p_Confirmer is True when the close did not come from OK.
  ''' </summary>
  Private Function Opport_conc_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

    'Controle de saisie
    If Not Opport_conc_Saisie_Valider() Then Return False

    ' Ecriture des champs saisies dans la Row, en cours d'édition dans la Grid
    BindingContext.Item(ds_DetailOpportConc.crmd_opport_conc).EndCurrentEdit()

    If _ModeSaisie = eModeSaisie.Creation Then
      ' Confirmation d'enregistrement
      If p_Confirmer Then
        Dim sTitre As String = g_Local.GetText("_#0183", "Création d'une concurrence")
        Dim sMsg As String = g_Local.GetText("_#0187", "Voulez-vous enregistrer la nouvelle concurrence ?")
        If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitre) = MsgBoxResult.No Then
          Opport_conc_Data_Annuler()
          Return True
        End If
      End If

      ' In creation the row is always inserted, even if no field was touched.
      Return Opport_conc_Data_Creer()

    Else
      ' Y a-t'il des modifs à enregistrer
      If Not DatasetTools.HasChanges(ds_DetailOpportConc) Then Return True

      ' Demande de confirmation d'enregistrement
      If p_Confirmer Then
        Dim sTitre As String = g_Local.GetText("_#0188", "Modification d'une concurrence")
        Dim sMsg As String = g_Local.GetText("_#0189", "Voulez-vous enregistrer les modifications apportées à cette concurrence ?")
        If MsgBox(sMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, sTitre) = MsgBoxResult.No Then
          Opport_conc_Data_Annuler()
          Return True
        End If
      End If

      Return Opport_conc_Data_Modifier()

    End If

  End Function

  ''' <summary>
  ''' Pending control edits are cancelled before the dataset is rejected, so neither the controls
  ''' nor the row keep the typed values.
  ''' </summary>
  Private Sub Opport_conc_Saisie_Abandonner()

    ' Annuler les saisies en cours dans la 'Row' du Tableau
    BindingContext.Item(ds_DetailOpportConc.crmd_opport_conc).CancelCurrentEdit()

    Opport_conc_Data_Annuler()

  End Sub

  Private Function Opport_conc_Data_Creer() As Boolean

    _FormulaireCharge = False
    ' On success the row is accepted so it reads as unchanged. On failure it keeps its changes,
    ' and OnClosing cancels the close so the user can correct it.
    If _App_OpportConc.Add_Detail_opport_conc(ds_DetailOpportConc) Then
      ds_DetailOpportConc.AcceptChanges()
      _SaisieEnregistree = True
      _FormulaireCharge = True
      Return True
    End If

    Dim sTitre As String = g_Local.GetText("_#0183", "Création d'une concurrence")
    Dim sMsg As String = g_Local.GetText("_#0058", "Création impossible") & " : " & _App_OpportConc.ErrorMsg
    MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)

    _FormulaireCharge = True
    Return False

  End Function

  Private Function Opport_conc_Data_Modifier() As Boolean

    _FormulaireCharge = False
    ' Same pattern as creation, but with an update of the existing row.
    If _App_OpportConc.Update_Detail_opport_conc(ds_DetailOpportConc) Then
      ds_DetailOpportConc.AcceptChanges()
      _SaisieEnregistree = True
      _FormulaireCharge = True
      Return True
    End If

    Dim sTitre As String = g_Local.GetText("_#0188", "Modification d'une concurrence")
    Dim sMsg As String = g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_OpportConc.ErrorMsg
    MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)

    _FormulaireCharge = True
    Return False

  End Function

  ''' <summary>
  ''' Rejection restores the loaded values in edit mode, or removes the added row in creation; the
  ''' flag stays lowered while this runs.
  ''' </summary>
  Private Sub Opport_conc_Data_Annuler()
    _FormulaireCharge = False
    ds_DetailOpportConc.RejectChanges()
    _FormulaireCharge = True
  End Sub

  '----------------------------------------------------------------------------------------
  ' gestion des picker
  '----------------------------------------------------------------------------------------

  Private Sub txt_lib_societe_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.LeftButtonClick
    If Not _FormulaireCharge Then Exit Sub
    ' With no company there is nothing to zoom on.
    If row_DetailOpportConc.id_societe <= 0 Then Exit Sub

    _Id_Societe_Zoom = row_DetailOpportConc.id_societe
    ' Goes through the OK path, so the record is saved without confirmation before the company
    ' detail is shown by the close. The zoom id is set first so it is already filled when the dialog closes.
    btn_OK_Click(Me, New System.EventArgs)
  End Sub

  ''' <summary>
  ''' Opens the company picker restricted to prospects and clients, without the zero id, and copies
  ''' the chosen id and label into the row and the box.
  ''' </summary>
  Private Sub txt_Lib_Societe_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.RightButtonClick
    If Not _FormulaireCharge Then Exit Sub

    Dim oPickerSociete As New frmPickerSociete
    With oPickerSociete
      'dataset
      .ds_ListeSociete = ds_ListeSociete
      'parametres entrants
      ._Option_Voir_Id_zero = False
      ._Option_Id_Type_Relation = eSchemaTypeRelation.prospect_client
      'affichage du formulaire
      .StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      .Formulaire_Configurer()

      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        'verifie si on a choisi un nouvelle societe
        If row_DetailOpportConc.id_societe <> ._Id_Choisi Then
          'si nouvelle societe --> reset du contact
          row_DetailOpportConc.id_contact = 0
          txt_Lib_Contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, row_DetailOpportConc.id_contact)
        End If
        ' Direct writes to the row mark it modified, so HasChanges sees them when the dialog
        ' closes.
        row_DetailOpportConc.id_societe = ._Id_Choisi
        txt_Lib_Societe.BoxText = ._Lib_Choisi

        Formulaire_Verrouiller_Picker()
        '-----------
        'Nettoyage
        '-----------
        Me.Select(True, True)
      End If

      ' The picker is shown with ShowDialog, so it is disposed here whatever the result.
      .Dispose()

    End With

  End Sub

  Private Sub txt_Lib_Contact_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Contact.LeftButtonClick
    If Not _FormulaireCharge Then Exit Sub
    If row_DetailOpportConc.id_contact <= 0 Then Exit Sub

    ' The contact zoom also closes through the OK path and saves, but OnClosing leaves the stored
    ' id to the caller.
    _Id_Contact_Zoom = row_DetailOpportConc.id_contact
    btn_OK_Click(Me, New System.EventArgs)
  End Sub

  Private Sub txt_Lib_Contact_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Contact.RightButtonClick
    If Not _FormulaireCharge Then Exit Sub

    ' The contact picker is filtered by the company currently held on the row.
    Dim oPickerContact As New frmPickerContact

    With oPickerContact
      'dataset
      .ds_ListeContact = ds_ListeContact
      'parametres entrants
      ._Id_Societe = row_DetailOpportConc.id_societe
      'affichage du formulaire
      .StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      .Formulaire_Configurer()

      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        ' Unlike the company picker, no comparison with the previous id is made before overwriting
        ' it.
        row_DetailOpportConc.id_contact = ._Id_Choisi
        txt_Lib_Contact.BoxText = ._Lib_Choisi
        Formulaire_Verrouiller_Picker()
        '-----------
        'Nettoyage
        '-----------
        Me.Select(True, True)
      End If

      .Dispose()

    End With

  End Sub

  Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
    ' Marks the close as confirmed, so OnClosing saves without asking first.
    _Btn_OK_clic = True
    Me.Close()
  End Sub

  Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
    ' Shares the Escape flag, so Annuler discards the entry exactly as Escape does.
    _Btn_Escape_clic = True
    Me.Close()
  End Sub
End Class
