' Dialog that creates or edits one partnership record of an opportunity, held as a single row of a
' dsOpportPart0 dataset. The caller sets the public communication fields and then calls
' Formulaire_Configurer. That call builds the application-layer objects and either has a new row
' created (creation) or fills the existing one by _Id_Opport_Part (modification). Entry goes
' through bound text boxes and two label fields with picker and zoom buttons. Every close passes
' through OnClosing, which reads the flags set by OK, Annuler and Escape and then abandons the
' entry, saves it, or cancels the close. The caller learns the outcome from DialogResult and the
' zoom IDs.
Option Explicit On
Option Strict On

Imports CalreVo.Kernel
Imports ReflexClient.StorageArea.dsOpportPart0
Imports ReflexClient.AppLayer

Public Class frmDialogOpportPart
    Inherits System.Windows.Forms.Form

#Region "Champs de communication"
    ''' <summary>
    ''' Set by the caller before Formulaire_Configurer: _Id_Opport is passed when a new row is
    ''' created, _Id_Opport_Part selects the record loaded in modification mode.
    ''' </summary>
    Public _Id_Opport As Integer = 0
    Public _Id_Opport_Part As Integer = 0
    ''' <summary>
    ''' Read by the caller after close. Nonzero only when a left label button asked to jump to the
    ''' société or contact, and reset to 0 when that close is cancelled.
    ''' </summary>
    Public _Id_Societe_Zoom As Integer = 0
    Public _Id_Contact_Zoom As Integer = 0
    ''' <summary>
    ''' Lists supplied by the caller; they are handed to the pickers and used to turn stored IDs
    ''' into labels.
    ''' </summary>
    Public ds_ListeSociete As StorageArea.dsSociete1
    Public ds_ListeContact As StorageArea.dsContact1
#End Region
#Region "Champs privés généraux"
    Private _oBag As StorageArea.claBag
    Private ds_DetailOpportPart As StorageArea.dsOpportPart0
    ''' <summary>
    ''' Row 0 of the detail table, the one record this dialog edits; set by the two loading methods
    ''' and read by the pickers and label buttons.
    ''' </summary>
    Private row_DetailOpportPart As crmd_opport_partRow

    Private _App_OpportPart As AppLayer.claAppOpportPart
    Private _App_Societe As AppLayer.claAppSociete
    Private _App_Contact As AppLayer.claAppContact

    ''' <summary>
    ''' Raised once a row is loaded and lowered around loads and data operations, so the label
    ''' button handlers do nothing meanwhile.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' True only after the application layer accepted a create or update; it decides between OK and
    ''' Ignore on close.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Close-reason flags set just before Me.Close(); OnClosing reads them to choose between
    ''' abandoning and saving.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    Private _ToolTip As New System.Windows.Forms.ToolTip

#End Region

    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager


#Region "Evènements Fenêtre"

    ''' <summary>
    ''' Escape is handled like Annuler: the close is flagged as an abort, then the form closes.
    ''' </summary>
    Protected Overloads Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Every close, whatever triggers it, comes here. Example: in modification mode the user edits
    ''' the memo and clicks the title-bar cross, so neither flag is set;
    ''' Opport_Part_Saisie_Enregistrer(True) asks for confirmation, and on Yes with a successful
    ''' update the result is OK.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Gestion de la procédure de fermeture du formulaire
        If _Btn_Escape_clic Then
            '-----------------------------------------------------------------------------------------
            ' CAS 1 ESCAPE : cela équivaut à ABORT TOUT
            '-----------------------------------------------------------------------------------------
            Opport_Part_Saisie_Abandonner()
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort

        ElseIf (_Btn_OK_clic = False) AndAlso _ModeSaisie = eModeSaisie.Creation Then
            '-----------------------------------------------------------------------------------------
            ' CAS 2 TENTATIVE DE FERMETURE D'UNE SAISIE PAR LA CROIX : > ABORT TOUT
            '-----------------------------------------------------------------------------------------
            Opport_Part_Saisie_Abandonner()
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort

        Else
            '-----------------------------------------------------------------------------------------
            ' Not ESCAPE > il faut savoir s'il y a une saisie en cour
            '-----------------------------------------------------------------------------------------
            If Opport_Part_Saisie_Enregistrer(Not _Btn_OK_clic) Then
                ' IIf returns Object, hence the CType that Option Strict requires; Ignore means
                ' the close went through with nothing saved, for instance no changes or a No
                ' answer.
                Me.DialogResult = CType(IIf(_SaisieEnregistree, System.Windows.Forms.DialogResult.OK, System.Windows.Forms.DialogResult.Ignore), System.Windows.Forms.DialogResult)
            Else
                ' Save refused or failed: the form stays open, the OK flag is cleared so a later
                ' cross close asks for confirmation again, and pending zoom IDs are dropped.
                _Btn_OK_clic = False
                _Id_Societe_Zoom = 0 : _Id_Contact_Zoom = 0
                e.Cancel = True
            End If
        End If
    End Sub

#End Region
#Region "Initialisation"
    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le concepteur.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()
    End Sub

    ''' <summary>
    ''' Runs once from the constructor: sets up tooltips, creates the detail dataset and binds the
    ''' text boxes to it; the loading methods later pass this same instance to the application
    ''' layer.
    ''' </summary>
    Private Sub Formulaire_Initialiser()
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        _ModeSaisie = eModeSaisie.Inactive

        ds_DetailOpportPart = New StorageArea.dsOpportPart0
        ' Déclaration des index pour le Detail
        ds_DetailOpportPart.crmd_opport_part.IdentifyColumns()

        Formulaire_Localiser()
        Formulaire_Charger_ComboBox()
        Formulaire_Plug_Champs()
    End Sub

    ''' <summary>
    ''' Must be called after the communication fields are set and before showing the form; it resets
    ''' the close flags and zoom IDs first. It returns False only when the record to modify is not
    ''' found.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As StorageArea.claBag, ByVal p_Mode As eModeSaisie) As Boolean
        _oBag = p_oBag
        _SaisieEnregistree = False
        _Btn_OK_clic = False : _Btn_Escape_clic = False
        _Id_Societe_Zoom = 0 : _Id_Contact_Zoom = 0

        ' The partnership layer is built from the signed-in user's environment and user IDs, while
        ' the société and contact layers take the bag.
        _App_OpportPart = New AppLayer.claAppOpportPart([Global].g_WinUser.ID_Env, [Global].g_WinUser.ID_User)
        _App_Societe = New AppLayer.claAppSociete(_oBag)
        _App_Contact = New AppLayer.claAppContact(_oBag)

        If p_Mode = eModeSaisie.Creation Then
            Return Opport_Part_Saisie_Initialiser()
        Else
            Return Opport_Part_Saisie_Charger()
        End If
    End Function

    Private Sub Formulaire_Localiser()
        txt_Objet_Part.LabelText = [Global].g_Local.GetText("_#0129", "Objet")
        txt_Lib_Societe.LabelText = [Global].g_Local.GetText("_#0286", "Societé")
        txt_Lib_Contact.LabelText = [Global].g_Local.GetText("_#0041", "Contact")
        txt_Memo_Part.LabelText = [Global].g_Local.GetText("_#0445", "Mémo")
        btn_OK.Text = [Global].g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = [Global].g_Local.GetText("_#0426", "Annuler")
    End Sub

    Private Sub Formulaire_Plug_Champs()
        txt_Objet_Part.BindData(ds_DetailOpportPart, "crmd_Opport_Part.objet_Part")
        txt_Memo_Part.BindData(ds_DetailOpportPart, "crmd_Opport_Part.memo_Part")

        txt_Lib_Societe.ToolTip = _ToolTip
        txt_Lib_Contact.ToolTip = _ToolTip
    End Sub

    Private Sub Formulaire_Charger_ComboBox()
    End Sub

    ''' <summary>
    ''' Left (zoom) buttons are enabled only when an ID is set, and the contact picker button only
    ''' once a société is set, since that ID is passed to the contact picker.
    ''' </summary>
    Private Sub Formulaire_Verrouiller_Picker()
        txt_Lib_Societe.LbtnEnabled = (row_DetailOpportPart.id_societe > 0)
        txt_Lib_Contact.LbtnEnabled = (row_DetailOpportPart.id_contact > 0)

        txt_Lib_Contact.RbtnEnabled = (row_DetailOpportPart.id_societe > 0)
    End Sub

#End Region
#Region "Chargement des Données"
    ' ------------------------------------------------------------------
    '   CHARGEMENT des données
    ' ------------------------------------------------------------------
    Private Function Opport_Part_Saisie_Initialiser() As Boolean
        ' Creation path: the application layer puts the new row into the dataset, and the code
        ' then takes Rows(0), so at least one row must be there. No AcceptChanges is done here, so
        ' the row keeps whatever pending state the layer gave it.
        _FormulaireCharge = False

        ' Relation aux données
        _App_OpportPart.New_Detail_Opport_Part(ds_DetailOpportPart, _Id_Opport)

        row_DetailOpportPart = CType(ds_DetailOpportPart.crmd_opport_part.Rows(0), crmd_opport_partRow)

        Opport_Part_Saisie_Charger_Complements()

        ' Passage en Mode Edition des données
        _ModeSaisie = eModeSaisie.Creation
        _FormulaireCharge = True

        ' Points the binding manager at the single row so the bound text boxes show it.
        BindingContext(ds_DetailOpportPart.crmd_opport_part).Position = 0

        Formulaire_Verrouiller_Picker()

        Me.Text = [Global].g_Local.GetText("_#0191", "Nouveau Partenariat")

        Me.ActiveControl = txt_Objet_Part
        Return True
    End Function

    ''' <summary>
    ''' Modification path: with no row found it shows an error, hides the form and returns False,
    ''' leaving the entry mode unchanged.
    ''' </summary>
    Private Function Opport_Part_Saisie_Charger() As Boolean
        _FormulaireCharge = False

        _App_OpportPart.Fill_Detail_Opport_Part(ds_DetailOpportPart, _Id_Opport_Part)

        If ds_DetailOpportPart.crmd_opport_part.Rows.Count = 0 Then
            ' HARA KIRI
            MsgBox("Internal Error : 'Opport Part' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Return False
        Else
            row_DetailOpportPart = CType(ds_DetailOpportPart.crmd_opport_part.Rows(0), crmd_opport_partRow)
        End If

        Opport_Part_Saisie_Charger_Complements()

        ' Passage en Mode Edition des données
        _ModeSaisie = eModeSaisie.Modification
        _FormulaireCharge = True

        ' Accepting the loaded data makes it the baseline, so HasChanges at save time reports only
        ' the user's edits and RejectChanges returns to the loaded values.
        ds_DetailOpportPart.AcceptChanges()
        BindingContext(ds_DetailOpportPart.crmd_opport_part).Position = 0

        Formulaire_Verrouiller_Picker()

        Me.Text = [Global].g_Local.GetText("_#0192", "Partenariat") & " #" & row_DetailOpportPart.id_opport_part.ToString
        Return True
    End Function

    ''' <summary>
    ''' Société and contact are stored as IDs, so their labels are looked up in the caller's lists.
    ''' </summary>
    Private Sub Opport_Part_Saisie_Charger_Complements()
        ' Rechercher Libellé
        txt_Lib_Societe.BoxText = _App_Societe.Get_Lib_Societe(ds_ListeSociete, _
                                     row_DetailOpportPart.id_societe)

        txt_Lib_Contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, _
                                                         row_DetailOpportPart.id_contact)
    End Sub

#End Region
#Region "Enregistrement des Données"
    ' ------------------------------------------------------------------
    '   ENREGISTRER les données
    ' ------------------------------------------------------------------
    Private Function Opport_Part_Saisie_Valider() As Boolean
        ' Checking is delegated to the control manager over the form's controls; a failure blocks
        ' the save and, through OnClosing, the close.
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' p_Confirmer is True when the close did not come from OK, so the user is asked first. Returns
    ''' True when the form may close: saved, declined with edits rejected, or nothing changed in
    ''' modification mode. Returns False on a failed check or a failed save.
    ''' </summary>
    Private Function Opport_Part_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim _Message, _Titre As String
        Dim _Result As Boolean

        ' Pas de saisie valide
        If Not Opport_Part_Saisie_Valider() Then Return False

        ' Il faut refermer l'édition avant d'enregistrer
        BindingContext(ds_DetailOpportPart.crmd_opport_part).EndCurrentEdit()

        ' Creation saves once confirmed even without edits, as the new row itself is the entry.
        If _ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                _Titre = [Global].g_Local.GetText("_#0193", "Création d'un Partenariat")
                _Message = [Global].g_Local.GetText("_#0194", "Voulez-vous enregistrer le nouveau Partenariat ?")

                If MsgBox(_Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _Titre) = MsgBoxResult.No Then
                    Opport_Part_Data_Annuler()
                    Return True
                End If
            End If

            _Result = Opport_Part_Data_Creer()
        Else
            ' With no changes nothing is sent, and OnClosing then sets Ignore.
            If Not DatasetTools.HasChanges(ds_DetailOpportPart) Then Return True

            If p_Confirmer Then
                _Titre = [Global].g_Local.GetText("_#0195", "Modification d'un Partenariat")
                _Message = [Global].g_Local.GetText("_#0196", "Voulez-vous enregistrer les modifications apportées à ce Partenariat ?")

                If MsgBox(_Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _Titre) = MsgBoxResult.No Then
                    Opport_Part_Data_Annuler()
                    Return True
                End If
            End If

            _Result = Opport_Part_Data_Modifier()
        End If

        Return _Result
    End Function

    ''' <summary>
    ''' Cancels any pending bound edit, then rejects all dataset changes; used on Escape, Annuler
    ''' and a cross close of a new record.
    ''' </summary>
    Private Sub Opport_Part_Saisie_Abandonner()
        BindingContext(ds_DetailOpportPart.crmd_opport_part).CancelCurrentEdit()
        Opport_Part_Data_Annuler()
    End Sub

    Private Function Opport_Part_Data_Creer() As Boolean
        Dim _Titre, _Message As String

        ' On success AcceptChanges makes the saved state the baseline and marks the entry as
        ' saved; on failure the layer's ErrorMsg is shown and the edits are kept so the user can
        ' correct them.
        _FormulaireCharge = False

        ' Ask the BO to create
        If _App_OpportPart.Add_Detail_Opport_Part(ds_DetailOpportPart) Then
            ' C'est OK : on change de statut apres confirmation du BO
            ds_DetailOpportPart.AcceptChanges()
            _SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            ' C'est  PAS OK : on affiche l'erreur
            _Titre = [Global].g_Local.GetText("_#0193", "Création d'un Partenariat")
            _Message = [Global].g_Local.GetText("_#0058", "Création impossible") & " : " & _App_OpportPart.ErrorMsg
            MsgBox(_Message, MsgBoxStyle.Critical, _Titre)

            ' On reste en saisie : RollBack
            _FormulaireCharge = True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Same sequence as Opport_Part_Data_Creer, through the update call.
    ''' </summary>
    Private Function Opport_Part_Data_Modifier() As Boolean
        Dim _Titre, _Message As String

        _FormulaireCharge = False

        ' Ask the BO to Modify
        If _App_OpportPart.Update_Detail_Opport_Part(ds_DetailOpportPart) Then
            ' C'est OK : on change de statut apres confirmation du BO
            ds_DetailOpportPart.AcceptChanges()
            _SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            ' C'est  PAS OK : on affiche l'erreur
            _Titre = [Global].g_Local.GetText("_#0195", "Modification d'un Partenariat")
            _Message = [Global].g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_OpportPart.ErrorMsg
            MsgBox(_Message, MsgBoxStyle.Critical, _Titre)

            ' On reste en saisie : RollBack
            _FormulaireCharge = True
        End If

        Return False
    End Function

    Private Sub Opport_Part_Data_Annuler()
        ' The guard is lowered while changes are rejected, so the label buttons stay inactive
        ' meanwhile.
        _FormulaireCharge = False
        ds_DetailOpportPart.RejectChanges()
        _FormulaireCharge = True
    End Sub

#End Region

#Region "Boutons et Zoom"
    ' -------------------------------------------------
    '   stocker les ID de redirection "zoom"
    ' -------------------------------------------------
    Private Sub txt_lib_societe_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.LeftButtonClick
        ' Zoom goes through the OK path, so the record is saved before the caller opens the
        ' société. Example: id_societe 12 gives _Id_Societe_Zoom = 12; if the save fails it goes
        ' back to 0 and the dialog stays open.
        If Not _FormulaireCharge Then Exit Sub

        If row_DetailOpportPart.id_societe <= 0 Then Exit Sub

        _Id_Societe_Zoom = row_DetailOpportPart.id_societe
        btn_OK_Click(Me, New System.EventArgs)
    End Sub

    Private Sub txt_Lib_Societe_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.RightButtonClick
        If Not _FormulaireCharge Then Exit Sub

        With New frmPickerSociete
            .ds_ListeSociete = ds_ListeSociete
            ._Option_Voir_Id_zero = False
            ._Option_Id_Type_Relation = StorageArea.eSchemaTypeRelation.Tous
            .StartPosition = FormStartPosition.CenterParent
            .Formulaire_Configurer()
            If .ShowDialog() = DialogResult.OK Then
                ' A different société clears the contact to 0 and refreshes its label, dropping a
                ' contact chosen under the previous société; picking the same société keeps it.
                If row_DetailOpportPart.id_societe <> ._Id_Choisi Then
                    row_DetailOpportPart.id_contact = 0
                    txt_Lib_Contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, row_DetailOpportPart.id_contact)
                End If

                row_DetailOpportPart.id_societe = ._Id_Choisi
                txt_Lib_Societe.BoxText = ._Lib_Choisi
                Formulaire_Verrouiller_Picker()

                ' Moves focus on to the next control after the pick.
                Me.Select(True, True)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same zoom path as for the société, using the contact ID.
    ''' </summary>
    Private Sub txt_Lib_Contact_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Contact.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub

        If row_DetailOpportPart.id_contact <= 0 Then Exit Sub

        _Id_Contact_Zoom = row_DetailOpportPart.id_contact
        btn_OK_Click(Me, New System.EventArgs)
    End Sub

    Private Sub txt_Lib_Contact_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lib_Contact.RightButtonClick
        If Not _FormulaireCharge Then Exit Sub

        With New frmPickerContact
            .ds_ListeContact = ds_ListeContact
            ' The contact picker receives the current société ID.
            ._Id_Societe = row_DetailOpportPart.id_societe
            .StartPosition = FormStartPosition.CenterParent
            .Formulaire_Configurer()
            If .ShowDialog() = DialogResult.OK Then
                row_DetailOpportPart.id_contact = ._Id_Choisi
                txt_Lib_Contact.BoxText = ._Lib_Choisi
                Formulaire_Verrouiller_Picker()

                Me.Select(True, True)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Only sets the flag; saving happens in OnClosing, which can still cancel the close.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handled exactly like Escape: the entry is abandoned and the result is Abort.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub
#End Region


End Class
