' Shows a dialog that creates, edits or views one note row linked to a table/key pair, together
' with that note's list of attached documents. The caller sets the public id fields, calls
' Formulaire_Configurer, then shows the form. Formulaire_Configurer either builds a new row or
' loads an existing one. Closing goes through OnClosing, which reads the flags set by OK,
' Escape/Annuler or the title-bar cross to save, confirm or discard. Adding an attachment to an
' unsaved note first saves it silently and reloads it, so the note has an id. Documents whose
' taille_zip_body is 0 are fetched from the server through a _AppSynchro session before being
' shown. _ActionEnCours blocks re-entry into attachment actions, and _FormulaireCharge makes event
' handlers ignore changes made by code.
Imports System.ComponentModel
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Doc

Public Class frmDialogMemo

    ''' <summary>
    ''' Context set by the caller before Formulaire_Configurer. _Id_Table is passed to claAppMemo
    ''' and chooses the contact filter. _Id_Cle is the key of the owning record for a new note.
    ''' _Id_Memo is the note to load, and is overwritten with the new id after a first save.
    ''' </summary>
    Public _Id_Table As Integer = 0, _Id_Cle As Integer = 0, _Id_Memo As Integer = 0, _Ordre As Integer = 0

    ''' <summary>
    ''' Escape sets the discard flag before closing, so OnClosing takes the abandon path instead of
    ''' saving.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Three ways to close. Escape or Annuler discards. The title-bar cross discards a new note but
    ''' asks to save an existing one. OK saves without asking. When saving fails, the close is
    ''' cancelled and the form stays open.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        'Si clic sur la touche Escape
        If _Btn_Escape_clic Then
            Memo_Saisie_Abandonner()
            PJ_Fermer_Fenetre_DropZone()
            ' The result is OK if anything was saved earlier in the session, even though the
            ' current edit is discarded. For example, adding an attachment saves a new note
            ' implicitly, so pressing Escape afterwards still returns OK.
            Me.DialogResult = IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
            Return
        End If
        'Si clic sur la croix rouge dans la barre de titre
        If Not _Btn_OK_clic Then
            ' For an existing note, a title-bar close falls through to the save below with
            ' p_Confirmer True, so the user is asked Yes/No.
            If _ModeSaisie = eModeSaisie.Creation Then
                Memo_Saisie_Abandonner()
                PJ_Fermer_Fenetre_DropZone()
                Me.DialogResult = IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
                Return
            End If
        End If
        ' p_Confirmer is True only when OK was not clicked. Memo_Saisie_Enregistrer returns True
        ' both when data was saved and when the user chose not to save, and both allow the close.
        If Memo_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            PJ_Fermer_Fenetre_DropZone()
            Me.DialogResult = IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
        Else
            'La fermeture n'est pas autorisée
            _Btn_OK_clic = False
            ' Clearing the OK flag means that a later title-bar close on this note asks for
            ' confirmation instead of saving silently.
            e.Cancel = True
        End If
    End Sub

#Region "Variables"
    'Déclaration des  variables
    Public ds_ListeContact As dsContact1
    Private _oBag As claBag
    Private ds_DetailMemo As dsMemo0
    Private ds_ListePJ As dsDocHeader1
    Private ds_ListeUser As dsUser1
    Private dv_ListePJ As DataView
    ''' <summary>
    ''' The single crmd_memo row, at index 0 of ds_DetailMemo. Both creation and loading set it, and
    ''' every edit, colour change and save goes through it.
    ''' </summary>
    Private row_DetailMemo As dsMemo0.crmd_memoRow
    Private _App_memo As claAppMemo
    Private _App_User As claAppUser
    Private WithEvents _AppSynchro As claAppSynchro
    Private _oFileIcons As CalreVo.Doc.claFileIcons
    ''' <summary>
    ''' Category id whose colour was last applied, -1 until a note is prepared. The category-change
    ''' handler recolours only when the selection differs from this value.
    ''' </summary>
    Private _Dernier_Id_Categorie As Integer = -1
    ''' <summary>
    ''' False while code fills, saves or rejects data. Handlers for category change,
    ''' creator/modifier mail links and the contacts picker return early while it is False.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Creation until the first save. It becomes Modification or Consultation once the note is
    ''' loaded from the database.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' Set by every successful note save and by each attachment add or removal. Only
    ''' Formulaire_Configurer resets it, and it decides the form's DialogResult.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard for attachment actions. DoEvents calls and drop-zone events can arrive
    ''' while an action is still running; with the flag set they return at once.
    ''' </summary>
    Private _ActionEnCours As Boolean = False
    ''' <summary>
    ''' Set by the OK button just before Close so that OnClosing saves without asking.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    'Outils
    Public _Id_Societe As Integer = -1
    Private _ToolTip As New ToolTip()
    Private _oVSCtlManager As New VSCtlManager()
    Private _Win_Print As claWinPrint
    ''' <summary>
    ''' Created for each server fetch in PJ_Synchro_Ponctuelle. The progress-refresh handler reads
    ''' it while the session runs.
    ''' </summary>
    Private _frmProg As CalreVo.Kernel.frmProgression
#End Region

#Region "Interface"
    ''' <summary>
    ''' Does only the setup that needs no data context. The note itself is prepared later by
    ''' Formulaire_Configurer.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Formulaire_Initialiser()
    End Sub
    ''' <summary>
    ''' Must be called after the public id fields are set and before the form is shown. It returns
    ''' False when a new note cannot be prepared or an existing one is not found. In that case the
    ''' form has already reported the error and hidden itself if it was visible.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag, ByVal p_Mode As eModeSaisie) As Boolean
        'L'enregistrement du formulaire peut se faire de 3 manières : clic sur OK, Escape ou croix rouge.
        'Si la création est abandonnée par Escape ou croix rouge, le formulaire est rejeté.
        'Si la création est confirmée par OK, le formulaire est enregistré.
        'La fermeture du formulaire n'est pas autorisée avant que l'enregistrement ou l'abandon du formulaire soit confirmé par l'utilisateur.
        _oBag = p_Bag
        _SaisieEnregistree = False
        ' claAppMemo receives _Id_Table here, so the caller must set that field before this call.
        _App_memo = New claAppMemo(_oBag, _Id_Table)
        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        _AppSynchro.SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
        ' The image list must contain the "ok" and "sync" keys before the attachment grid paints
        ' its status column.
        Fomulaire_Charger_Images()
        If p_Mode = eModeSaisie.Creation Then
            Return Memo_Saisie_Initialiser()
        Else
            Return Memo_Saisie_Charger()
        End If
    End Function
    ''' <summary>
    ''' One-time setup called from the constructor. It prepares the tooltip, the print helper, the
    ''' user list used for names and emails, empty datasets, localised labels, the category combo,
    ''' field bindings and the attachment grid style.
    ''' </summary>
    Private Sub Formulaire_Initialiser()
        'Dimensionnement
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True
        ' The print helper is tied to PrintDocument1, whose PrintPage handler calls it for each
        ' page.
        _Win_Print = New claWinPrint(PrintDocument1)
        'Suite des variables
        _oFileIcons = New CalreVo.Doc.claFileIcons()
        _App_User = New claAppUser(_oBag)
        ds_ListeUser = New dsUser1
        _App_User.Fill_Liste_User(ds_ListeUser)
        ds_DetailMemo = New dsMemo0
        ds_ListePJ = New dsDocHeader1()
        ds_DetailMemo.crmd_memo.IdentifyColumns()
        'Opérations de mise en page
        Me.Formulaire_Initialiser_Menus()
        Me.Formulaire_Localiser()
        Me.Formulaire_Charger_ComboBox()
        Me.Formulaire_Plug_Champs()
        PJ_Init_Grille()
    End Sub
    ''' <summary>
    ''' Runs on every activation. A second call does not stack drop-zone windows, because
    ''' PJ_Ouvrir_Fenetre_DropZone returns when one is already open.
    ''' </summary>
    Private Sub frmDialogMemo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If g_AppLayer.UserBaseSettings.frmDropZone_Memo_Open Then
            Me.PJ_Ouvrir_Fenetre_DropZone()
        Else
            Me.btn_ts_PJ_DragDrop.Image = resImages.dragdropWindow
        End If
        ' Processes pending window messages so that the newly shown drop-zone window and the
        ' button image repaint.
        System.Windows.Forms.Application.DoEvents()
    End Sub
#End Region

#Region "Méthodes privées"
#Region "Contrôles du formulaire"
    Private Sub Formulaire_Initialiser_Menus()
        Me.pop_ts_EditionCouper.Image = resImages.couper
        Me.pop_ts_EditionCopier.Image = resImages.copier
        Me.pop_ts_EditionColler.Image = resImages.coller
    End Sub
    Private Sub Formulaire_Localiser()
        cbo_CategorieMemo.LabelText = g_Local.GetText("_#0277", "Catégorie") & " :"
        txt_User_creation.LabelText = g_Local.GetText("_#0275", "Créée par")
        txt_User_Modif.LabelText = g_Local.GetText("_#1188", "Modifiée par")
        btn_Couleur.Text = g_Local.GetText("_#0439", "Couleur") & "..."
        btn_Imprimer.Text = g_Local.GetText("_#0440", "Imprimer") & "..."
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
        ts_PJ_Titre.Text = g_Local.GetText("_#1189", "Pièces jointes")
        btn_ts_PJ_Consulter.Text = g_Local.GetText("_#1190", "Visualiser")
        btn_ts_PJ_Nouveau.Text = g_Local.GetText("_#1191", "Ajouter")
        btn_ts_PJ_DragDrop.Text = g_Local.GetText("_#1192", "Zone Glisser-Déposer")
        btn_ts_PJ_Synchroniser.Text = g_Local.GetText("_#0607", "Synchroniser")
    End Sub
    ''' <summary>
    ''' Sets the buttons for the current mode. Consultation turns OK into "Fermer" and disables
    ''' adding and removing attachments. Call it again whenever attachment rows change state.
    ''' </summary>
    Private Sub Formulaire_Agencer()
        If _ModeSaisie = eModeSaisie.Consultation Then
            Me.btn_OK.Text = g_Local.GetText("_#0367", "Fermer")
            Me.btn_ts_PJ_Nouveau.Enabled = False
            Me.btn_ts_PJ_Supprimer.Enabled = False
        Else
            Me.btn_OK.Text = g_Local.GetText("_#0368", "OK")
            Me.btn_ts_PJ_Nouveau.Enabled = True
            Me.btn_ts_PJ_Supprimer.Enabled = True
        End If
        ' Counts attachments whose body is not stored locally (taille_zip_body = 0). For example,
        ' three rows with sizes 0, 300 and 0 give 2, which enables the sync button. An empty table
        ' gives 0, so the button is disabled.
        Dim Nombre_PJ_Distantes As Integer = CInt(Me.ds_ListePJ.crmd_doc_header.Compute("COUNT(id_doc)", "taille_zip_body=0"))
        Me.btn_ts_PJ_Synchroniser.Enabled = Nombre_PJ_Distantes > 0
        ' The contacts button is shown only when the caller supplied a contact dataset.
        Me.btn_Contacts.Visible = Not Me.ds_ListeContact Is Nothing
    End Sub
    ''' <summary>
    ''' Only the category and the two dates are bound to the row. The memo text is copied by hand:
    ''' from the row in Memo_Saisie_Charger and back into the row in Memo_Saisie_Valider.
    ''' </summary>
    Private Sub Formulaire_Plug_Champs()
        Me.cbo_CategorieMemo.BindData(Me.ds_DetailMemo, "crmd_memo.id_categorie_memo")
        'Champs des détails
        Me.dat_Date_creation.BindData(Me.ds_DetailMemo, "crmd_memo.date_creation")
        Me.dat_Date_Modif.BindData(Me.ds_DetailMemo, "crmd_memo.date_modif")
    End Sub
    ''' <summary>
    ''' The combo's value member is the same id column that is bound to crmd_memo.id_categorie_memo,
    ''' so selecting an item writes a category id into the row.
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()
        ' Catégories
        With Me.cbo_CategorieMemo
            .DataSource = g_AppCache.ds_CategorieMem.crmp_categorie_mem
            .DisplayMember = "lib_categorie_memo"
            .ValueMember = "id_categorie_memo"
        End With
    End Sub
    Private Sub Fomulaire_Charger_Images()
        ' The keys "ok" and "sync" added below are looked up by name in PJ_FormatterCellules. Both
        ' places must be renamed together.
        Dim objResManager As New Resources.ResourceManager("ReflexClient.resImages", Me.GetType.Assembly)
        With Me.ImageList1
            .ImageSize = New Size(16, 16)
            With .Images
                .Clear()
                .Add("ok", objResManager.GetObject("etat_termine"))
                .Add("sync", objResManager.GetObject("synchroniser"))
            End With
        End With
    End Sub
#End Region

#Region "Edition"
    ''' <summary>
    ''' Prepares a new unsaved note. It adds one row through New_Detail_Memo and applies the first
    ''' category and its colour. It then empties the attachment list, since an unsaved note has no
    ''' id to fetch attachments for. It returns False for an inconsistent context or an empty
    ''' category table.
    ''' </summary>
    Private Function Memo_Saisie_Initialiser() As Boolean
        Dim Msg As String, Caption As String

        ' And binds tighter than Or, so this fails when exactly one of the two ids is zero. (0,5)
        ' and (3,0) fail. (0,0) and (3,5) pass, and (0,-1) also passes because neither side is
        ' greater than zero.
        If _Id_Table = 0 And _Id_Cle > 0 Or _Id_Table > 0 And _Id_Cle = 0 Then
            MsgBox("Internal Error : 'Id_table or Id_cle not initialized", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)
            If Me.Visible Then Me.Hide()
            Return False
        End If

        'Vérification  de la présence d'au moins une catégorie
        If g_AppCache.ds_CategorieMem.crmp_categorie_mem.Rows.Count = 0 Then
            ' Without at least one category, SelectedIndex = 0 below has no item to select.
            Caption = g_Local.GetText("_#0369", "Création d'une note")
            Msg = g_Local.GetText("_#0058", "Création impossible") & " : " & g_Local.GetText("_#0370", "La table des catégories est vide")
            MsgBox(Msg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Caption)
            Return False
        End If
        ' With the flag False, the SelectedIndexChanged raised below returns at once. The colour
        ' is then applied explicitly a few lines further on.
        _FormulaireCharge = False
        Me._App_memo.New_Detail_Memo(Me.ds_DetailMemo, Me._Id_Cle)
        ' Relies on New_Detail_Memo having placed exactly one row at index 0.
        Me.row_DetailMemo = Me.ds_DetailMemo.crmd_memo.Rows(0)

        'Affect des valeurs par defaut
        With cbo_CategorieMemo
            .SelectedIndex = 0 'Positionnement du combo sur première valeur => déclenche l'évènement SelectedIndexChanged
            ' Writes the first category into the row and records it as last applied. Later user
            ' changes are compared against this value.
            row_DetailMemo.id_categorie_memo = Me.cbo_CategorieMemo.SelectedValueMember
            _Dernier_Id_Categorie = row_DetailMemo.id_categorie_memo
            ' The colour is stored as an ARGB integer in code_couleur, and FromArgb turns it back
            ' into a Color for display.
            row_DetailMemo.code_couleur = g_AppCache.Get_couleur_CategorieMem(row_DetailMemo.id_categorie_memo)
            Me.Memo_Coloriser(System.Drawing.Color.FromArgb(row_DetailMemo.code_couleur))
        End With
        Me.txt_Memo.Text = ""

        'Suite des tâches
        'Récupération du login et de la date pour l'affichage
        Memo_Saisie_Charger_Complements()
        ' Clears and rebinds the attachment grid without querying anything.
        Me.PJ_Init_Liste()
        _ModeSaisie = eModeSaisie.Creation
        Me.Formulaire_Agencer()
        'Positionnement de l'index du binding :
        Me.BindingContext(Me.ds_DetailMemo.crmd_memo).Position = 0
        ' Event handlers act on user changes only from this point on.
        _FormulaireCharge = True
        Me.Text = g_Local.GetText("_#0371", "Nouvelle note")
        Me.ActiveControl = txt_Memo
        Me.txt_Memo.Focus()
        Return True
    End Function
    ''' <summary>
    ''' Loads the note with id _Id_Memo. It also runs right after a new note is first saved so that
    ''' the form switches to that saved row and its mode. It returns False when no row is found.
    ''' </summary>
    Private Function Memo_Saisie_Charger() As Boolean
        _FormulaireCharge = False

        'Mise à jour du dataset
        Me._App_memo.Fill_Detail_Memo(Me.ds_DetailMemo, Me._Id_Memo)

        ' An empty result means the id does not exist. The form hides itself and reports failure
        ' to the caller.
        If ds_DetailMemo.crmd_memo.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Memo' Not Found", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)
            If Me.Visible Then Me.Hide()
            Return False
        End If

        Me.row_DetailMemo = Me.ds_DetailMemo.crmd_memo.Rows(0)
        ' The rich text box is not bound, so its text is filled from the row here.
        txt_Memo.Text = row_DetailMemo.memo
        'Suite des tâches
        Me.Memo_Saisie_Charger_Complements()
        ' Attachments are fetched by _Id_Memo, which is already set for an existing note or
        ' updated by Memo_Data_Creer after a first save.
        Me.PJ_Charger_Liste()
        _Dernier_Id_Categorie = row_DetailMemo.id_categorie_memo
        Me.Memo_Coloriser(System.Drawing.Color.FromArgb(row_DetailMemo.code_couleur))
        ' Users without modification rights get read-only Consultation mode, in which closing
        ' discards instead of saving.
        _ModeSaisie = IIf(Me._oBag.UserProfile.Privilege.ModificationAutorisee = True, eModeSaisie.Modification, eModeSaisie.Consultation)
        Me.Formulaire_Agencer()
        ' Makes the loaded values the baseline. HasChanges then reports only the user's edits, and
        ' RejectChanges returns to these values.
        Me.ds_DetailMemo.AcceptChanges()
        'Positionnement de l'index du binding :
        Me.BindingContext(Me.ds_DetailMemo.crmd_memo).Position = 0
        _FormulaireCharge = True
        ' The window title shows the note's id.
        Me.Text = g_Local.GetText("_#0276", "Note") & " #" & row_DetailMemo.id_memo
        Me.ActiveControl = txt_Memo
        Me.txt_Memo.Focus()
        Return True
    End Function
    ''' <summary>
    ''' Fills the creator and modifier names. Each mail-link button is enabled only when that user
    ''' has a non-empty email.
    ''' </summary>
    Private Sub Memo_Saisie_Charger_Complements()
        Me.txt_User_creation.BoxText = Me._App_User.Get_Nom_Prenom_User(Me.ds_ListeUser, Me.row_DetailMemo.id_user_creation)
        Dim Email As String = Me._App_User.Get_Email_User(Me.ds_ListeUser, Me.row_DetailMemo.id_user_creation)
        Me.txt_User_creation.LbtnEnabled = (Email.Length <> 0)
        ' When the same user created and last modified the note, the creator's lookup is reused
        ' instead of querying again.
        If row_DetailMemo.id_user_modif = row_DetailMemo.id_user_creation Then
            Me.txt_User_Modif.BoxText = Me.txt_User_creation.BoxText
            Me.txt_User_Modif.LbtnEnabled = Me.txt_User_creation.LbtnEnabled
        Else
            Me.txt_User_Modif.BoxText = Me._App_User.Get_Nom_Prenom_User(Me.ds_ListeUser, Me.row_DetailMemo.id_user_modif)
            Email = Me._App_User.Get_Email_User(Me.ds_ListeUser, Me.row_DetailMemo.id_user_modif)
            Me.txt_User_Modif.LbtnEnabled = (Email.Length <> 0)
        End If
    End Sub
    ''' <summary>
    ''' Returns False when a required VSTextBox on the form is empty. Otherwise it copies the
    ''' unbound rich text into the row; without that copy, typed text would not reach the save.
    ''' </summary>
    Private Function Memo_Saisie_Valider() As Boolean
        'Contrôle des libellés obligatoires
        If Not Me._oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then Return False
        'Conversion du texte formaté en texte non formaté
        Me.row_DetailMemo.memo = Me.txt_Memo.Text
        Return True
    End Function
    ''' <summary>
    ''' Returns True when the form may go on or close, whether or not data was written. It returns
    ''' False when validation or the server save fails. In Consultation mode it discards and returns
    ''' True.
    ''' </summary>
    Private Function Memo_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim Caption As String = ""
        Dim Msg As String = ""
        Dim Resultat As MsgBoxResult
        '______________________________________________________________________________
        'i) Validation du formulaire
        If Me._ModeSaisie = eModeSaisie.Consultation Then
            Me.Memo_Saisie_Abandonner()
            Return True
        End If
        ' Validation comes first so that the row holds the current text before change detection
        ' and saving.
        If Not Me.Memo_Saisie_Valider() Then Return False
        'Termine l'edition en cours (version 1.1 du Framework)
        Me.BindingContext(Me.ds_DetailMemo.crmd_memo).EndCurrentEdit()
        ' For a new note, answering No rejects the added row and returns True, so the form closes
        ' with nothing created.
        If _ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                Caption = g_Local.GetText("_#0369", "Création d'une note")
                Msg = g_Local.GetText("_#0372", "Voulez-vous enregistrer la nouvelle note ?")
                Resultat = MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Caption)
                If Resultat = MsgBoxResult.No Then
                    Me.Memo_Data_Annuler()
                    Return True
                End If
            End If
            ' Called with p_Confirmer False, as PJ_Nouveau and PJ_DropEvent do, this creates the
            ' note without asking.
            Return Me.Memo_Data_Creer()
        Else
            ' An existing note with no pending changes closes without a server call or a question.
            If Not DatasetTools.HasChanges(ds_DetailMemo) Then Return True
            If p_Confirmer Then
                Caption = g_Local.GetText("_#0373", "Modification d'une note")
                Msg = g_Local.GetText("_#0374", "Voulez-vous enregistrer les modifications apportées à cette note ?")
                Resultat = MsgBox(Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Caption)
                If Resultat = MsgBoxResult.No Then
                    Me.Memo_Data_Annuler()
                    Return True
                End If
            End If
            Return Me.Memo_Data_Modifier()
        End If
    End Function
    ''' <summary>
    ''' Cancels any pending binding edit, then rejects dataset changes. An unsaved new row, in the
    ''' Added state, is removed by the reject.
    ''' </summary>
    Private Sub Memo_Saisie_Abandonner()
        Me.BindingContext(Me.ds_DetailMemo.crmd_memo).CancelCurrentEdit()
        Me.Memo_Data_Annuler()
    End Sub
    ''' <summary>
    ''' Sends the new row through Add_Detail_Memo. On success it accepts the changes and takes
    ''' id_memo from the row into _Id_Memo, which later loads and attachment calls depend on. On
    ''' failure it shows ErrorMsg and returns False, which keeps the form open.
    ''' </summary>
    Private Function Memo_Data_Creer() As Boolean
        Dim Caption As String, Msg As String
        ' Keeps handlers quiet while the save may update the row's values.
        _FormulaireCharge = False
        If Me._App_memo.Add_Detail_Memo(Me.ds_DetailMemo) Then
            Me.ds_DetailMemo.AcceptChanges()
            Me._Id_Memo = Me.row_DetailMemo.id_memo
            Me._SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            Caption = g_Local.GetText("_#0369", "Création d'une note")
            Msg = g_Local.GetText("_#0058", "Création impossible") & " : " & Me._App_memo.ErrorMsg
            MsgBox(Msg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Caption)
            _FormulaireCharge = True
            Return False
        End If
    End Function
    ''' <summary>
    ''' Sends the changed row through Update_Detail_Memo. It accepts changes on success and shows
    ''' ErrorMsg and returns False on failure.
    ''' </summary>
    Private Function Memo_Data_Modifier() As Boolean
        Dim Caption As String, Msg As String
        _FormulaireCharge = False
        If Me._App_memo.Update_Detail_Memo(Me.ds_DetailMemo) Then
            Me.ds_DetailMemo.AcceptChanges()
            Me._SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            Caption = g_Local.GetText("_#0373", "Modification d'une note")
            Msg = g_Local.GetText("_#0059", "Modification impossible") & " : " & Me._App_memo.ErrorMsg
            MsgBox(Msg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Caption)
            _FormulaireCharge = True
            Return False
        End If
    End Function
    Private Sub Memo_Data_Annuler()
        _FormulaireCharge = False
        ' Returns every row to its last accepted values, those loaded or last saved, which also
        ' resets the bound controls.
        Me.ds_DetailMemo.RejectChanges()
        _FormulaireCharge = True
    End Sub
    ''' <summary>
    ''' Opens a new mail message to the given user. Nothing happens when that user has no email.
    ''' </summary>
    Private Sub Envoi_mail_user(ByVal p_id_user As Integer)
        Dim email As String = Me._App_User.Get_Email_User(Me.ds_ListeUser, p_id_user)
        If email.Length > 0 Then
            claMailService.Nouveau_Message(email)
        End If
    End Sub
    ''' <summary>
    ''' Inserts text at the caret. A space is added unless the text already ends with a line break.
    ''' For example, with "abcdef" and the caret at 3, inserting "X" gives "abcX def" and moves the
    ''' caret to 5.
    ''' </summary>
    Private Sub Memo_Inserer_Texte(ByVal p_Texte As String)
        Dim s As String
        If p_Texte.EndsWith(ControlChars.CrLf) Then
            s = p_Texte
        Else
            s = p_Texte & " "
        End If
        ' The split is at SelectionStart only, so any selected text is kept after the inserted
        ' text rather than replaced.
        Dim PartieAvant As String = txt_Memo.Text.Substring(0, txt_Memo.SelectionStart)
        Dim PartieApres As String = txt_Memo.Text.Substring(txt_Memo.SelectionStart)
        ' The row gets the text as it was before this insert. The final text reaches the row in
        ' Memo_Saisie_Valider when the note is saved.
        row_DetailMemo.memo = txt_Memo.Text
        With txt_Memo
            .Text = PartieAvant & s & PartieApres
            .SelectionStart = (PartieAvant & s).Length
            .SelectionLength = 0
            .ScrollToCaret()
            .Focus()
        End With
    End Sub
    ''' <summary>
    ''' Appends a new line at the end, with no leading line break when the box is empty. For
    ''' example, "abc" plus "L" gives "abc", CRLF, "L", with the caret at the end.
    ''' </summary>
    Private Sub Memo_Ajouter_Texte_Fin(ByVal p_Texte As String)
        Dim s As String
        If txt_Memo.Text.Length = 0 Then
            s = p_Texte
        Else
            s = ControlChars.CrLf & p_Texte
        End If
        ' The row gets the text as it was before the append. The appended line is stored only when
        ' the note is saved later.
        row_DetailMemo.memo = txt_Memo.Text
        With txt_Memo
            .Text &= s
            .SelectionStart = .TextLength
            .SelectionLength = 0
            .ScrollToCaret()
            .Focus()
        End With
    End Sub
    ''' <summary>
    ''' Sets the background and picks a readable text colour. GetBrightness is (max+min)/2 of the
    ''' RGB channels.
    ''' </summary>
    Private Sub Memo_Coloriser(ByVal p_Couleur As Color)
        'Vérification si la couleur peut-être claire ou foncée
        Me.txt_Memo.BackColor = p_Couleur
        ' Yellow (255,255,0) has brightness 0.5, so the text is black. Dark blue (0,0,128) has
        ' about 0.25, so the text is white.
        Me.txt_Memo.ForeColor = IIf(p_Couleur.GetBrightness() > 0.4, Color.Black, Color.White)
    End Sub
    ''' <summary>
    ''' Opens the contact picker in mail context and inserts the chosen label at the caret. It does
    ''' nothing until the form has finished loading.
    ''' </summary>
    Private Sub Memo_Ouvrir_Fenetre_Contacts()
        If Not Me._FormulaireCharge Then Return
        Dim frm As New frmPickerContact()
        With frm
            .ds_ListeContact = Me.ds_ListeContact
            ' When the note belongs to a company or a group, _Id_Cle filters the picker. Otherwise
            ' the company given by the caller in _Id_Societe is used.
            Select Case Me._Id_Table
                Case eSchemaTable.crmd_societe
                    ._Id_Societe = Me._Id_Cle
                Case eSchemaTable.crmd_groupe
                    ._Id_Groupe = Me._Id_Cle
                Case Else
                    ._Id_Societe = Me._Id_Societe
            End Select
            ._Contexte_Email = True
            .StartPosition = FormStartPosition.CenterParent
            .Formulaire_Configurer()
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Memo_Inserer_Texte(._Lib_Choisi)
            End If
            .Dispose()
        End With
    End Sub
#End Region

#Region "Edition PJ"
    ''' <summary>
    ''' Builds the grid style with eight columns. Other code reads cells by column index: 0 is the
    ''' local/remote status, 3 the file icon, 7 the document id. Those indices must stay as they
    ''' are.
    ''' </summary>
    Private Sub PJ_Init_Grille()
        Dim TableStyle As New DataGridTableStyle
        Dim glo_Col(7) As VSDataGridTextBoxColumn
        For i As Integer = 0 To 7
            glo_Col(i) = New VSDataGridTextBoxColumn(i)
            'Event formattage des cellules : il faut impérativement l'afffecter avant l'ajout des colonnes au tablestyle
            AddHandler glo_Col(i).CellFormat, AddressOf PJ_FormatterCellules
        Next i
        'Création du tablestyle utilisé pour  l'affichage de données spécifiques
        Me.gri_ListePJ.TableStyles.Add(TableStyle)
        ' The style's MappingName "crmd_doc_header" must match the name of the table behind
        ' dv_ListePJ, or the grid ignores this style.
        With TableStyle
            .GridColumnStyles.AddRange(glo_Col)
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_doc_header"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With
        ' Column 0 hides its value and shows an image that PJ_FormatterCellules chooses from
        ' taille_zip_body.
        With glo_Col(0)
            .HeaderText = ""
            .MappingName = "taille_zip_body"
            .Width = 20
            .ImageList = Me.ImageList1
            .ValueVisible = False
        End With
        With glo_Col(1)
            .HeaderText = g_Local.GetText("_#1170", "Ajouté le")
            .MappingName = "date_creation"
            .ColumnType = eTextBoxColumnType.DateTime
            .Format = "dd/MM/yy HH:mm"
            .Width = 90
        End With
        With glo_Col(2)
            .HeaderText = g_Local.GetText("_#1171", "Par")
            .MappingName = "lib_user_creation"
            .Width = 120
        End With
        With glo_Col(3)
            .HeaderText = ""
            .MappingName = "icone_doc"
            .Width = 20
            .ImageList = Me._oFileIcons.SmallImageList
            .ValueVisible = False
        End With
        With glo_Col(4)
            .HeaderText = g_Local.GetText("_#1172", "Fichier")
            .MappingName = "nom_fichier"
            .Width = 300
            .Autosize = True
        End With
        With glo_Col(5)
            .HeaderText = g_Local.GetText("_#1173", "Type")
            .MappingName = "extension_doc"
            .Width = 40
        End With
        With glo_Col(6)
            .HeaderText = g_Local.GetText("_#1174", "Taille (Ko)")
            .MappingName = "taille_ori_ko"
            .ColumnType = eTextBoxColumnType.Integer
            .ZeroValue = eTextBoxZero.Display_EmptyString
            .TextAlignment = System.Drawing.StringAlignment.Far
            .Width = 60
        End With
        With glo_Col(7)
            .HeaderText = ""
            .MappingName = "id_doc"
            ' Width 0 hides the id column while leaving it readable as gri_ListePJ(row, 7) for the
            ' tooltips.
            .Width = 0
        End With
        ' Lets the grid size auto-sized columns, such as the file name, then repaints.
        Me.gri_ListePJ.CalcAutosize()
        Me.gri_ListePJ.Refresh()
    End Sub
    ''' <summary>
    ''' Runs for each painted cell. Besides the alternating row colours, it picks the status image
    ''' and the file-type icon.
    ''' </summary>
    Private Sub PJ_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        'Affectation alternée des couleurs de ligne
        gri_ListePJ.SetRowBrushes(e)
        Select Case e.Column
            Case 0
                ' A zero taille_zip_body means the document is only on the server, so the "sync"
                ' image is shown. Any other value shows "ok".
                If Me.gri_ListePJ(e.Row, 0) = 0 Then
                    e.ImageIndex = Me.ImageList1.Images.IndexOfKey("sync")
                Else
                    e.ImageIndex = Me.ImageList1.Images.IndexOfKey("ok")
                End If
            Case 3
                ' The icon index is looked up from the icone_doc value in the shared file-icon
                ' list.
                e.ImageIndex = Me._oFileIcons.GetIndexOfSmallImage(Me.gri_ListePJ(e.Row, 3))
        End Select
    End Sub
    Private Sub gri_ListePJ_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListePJ.DoubleClick
        Me.PJ_Consulter()
    End Sub
    ''' <summary>
    ''' Double-clicking empty grid space adds an attachment only when adding is allowed in the
    ''' current mode.
    ''' </summary>
    Private Sub gri_ListePJ_BackgroundDoubleClick() Handles gri_ListePJ.BackgroundDoubleClick
        If Me.btn_ts_PJ_Nouveau.Enabled Then Me.PJ_Nouveau()
    End Sub
    ''' <summary>
    ''' Sets a tooltip for the clicked cell. Status cells explain where the document is, using the
    ''' hidden id in column 7. Other cells show their own value. Null cells leave the tooltip as it
    ''' was.
    ''' </summary>
    Private Sub gri_ListePJ_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListePJ.LeftClick
        If Not IsDBNull(gri_ListePJ(e.Row, e.Column)) Then
            Select Case e.Column
                Case 0
                    If Me.gri_ListePJ(e.Row, 0) = 0 Then
                        _ToolTip.SetToolTip(Me.gri_ListePJ, g_Local.GetText("_#1175", "Pièce jointe %1 à récupérer sur le serveur", "#" & Me.gri_ListePJ(e.Row, 7)))
                    Else
                        _ToolTip.SetToolTip(Me.gri_ListePJ, g_Local.GetText("_#1176", "Pièce jointe %1 présente dans la base locale", "#" & Me.gri_ListePJ(e.Row, 7)))
                    End If
                Case Else
                    _ToolTip.SetToolTip(Me.gri_ListePJ, gri_ListePJ(e.Row, e.Column))
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The Delete key removes the selected attachment only when removal is allowed in the current
    ''' mode.
    ''' </summary>
    Private Sub gri_ListePJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListePJ.KeyDown
        If e.KeyCode <> Keys.Delete Then Return
        If Me.btn_ts_PJ_Supprimer.Enabled Then Me.PJ_Supprimer()
    End Sub
    ''' <summary>
    ''' Used for a new note: empties the list and binds a fresh view over the empty table.
    ''' </summary>
    Public Sub PJ_Init_Liste()
        Me.ds_ListePJ.crmd_doc_header.Clear()
        dv_ListePJ = New DataView
        dv_ListePJ.Table = ds_ListePJ.crmd_doc_header
        Me.gri_ListePJ.DataSource = dv_ListePJ
        Me.gri_ListePJ.DataMember = ""
    End Sub
    ''' <summary>
    ''' Refills the list for _Id_Memo and rebinds a new view. Row lookups go through dv_ListePJ so
    ''' that grid row indices match the view's order, including after sorting.
    ''' </summary>
    Public Sub PJ_Charger_Liste()
        Me._App_memo.Fill_Liste_PJ(Me.ds_ListePJ, Me._Id_Memo)
        dv_ListePJ = New DataView
        dv_ListePJ.Table = ds_ListePJ.crmd_doc_header
        Me.gri_ListePJ.DataSource = dv_ListePJ
        Me.gri_ListePJ.DataMember = ""
    End Sub
    ''' <summary>
    ''' Adds a file as an attachment. A new note is first saved without confirmation and reloaded so
    ''' that it has an id. The file dialog limits files to 2048 Ko. On success the folder is
    ''' remembered, the list refreshed and a marker line appended to the note text.
    ''' </summary>
    Private Sub PJ_Nouveau()
        Dim frm As New frmDialogFichier(), Caption As String = "", Msg As String = "", Path As String
        ' Skipped while another attachment action is running. Every exit path below clears the
        ' flag again.
        If Me._ActionEnCours Then Return
        Me._ActionEnCours = True
        Caption = g_Local.GetText("_#1177", "Ajout d'une pièce jointe")
        Msg = g_Local.GetText("_#1178", "Ajouter le fichier") & " :"
        'Enregistrement de l'entête de Memo s'il n'a jamais été enregistré
        If _ModeSaisie = eModeSaisie.Creation Then
            ' When saving fails, for example on empty required fields, no attachment is added. The
            ' reload runs only when the save actually wrote the note.
            If Memo_Saisie_Enregistrer(False) Then
                If _SaisieEnregistree Then
                    Memo_Saisie_Charger()
                End If
            Else
                Me._ActionEnCours = False
                Return
            End If
        End If
        ' Starts the dialog in the last folder used, or in My Documents when none is stored.
        Path = g_AppLayer.UserBaseSettings.Pref_PJ_Dossier
        If String.IsNullOrEmpty(Path) Then
            Path = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
        With frm
            .Formulaire_Configurer(Caption, Msg, Path)
            .TailleMaxFichierEnKo = 2048
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Path = .Path_Fichier
                'Enregistrement du fichier
                If Me._App_memo.Add_PJ_Fichier(Me.ds_DetailMemo, Path) Then
                    ' The chosen file's folder becomes the default for the next addition.
                    g_AppLayer.UserBaseSettings.Save_PJ_Dossier(My.Computer.FileSystem.GetFileInfo(Path).DirectoryName)
                    Me.PJ_Charger_Liste()
                    Msg = ">> " & g_Local.GetText("_#1179", "Pièce jointe") & " : " & My.Computer.FileSystem.GetName(Path)
                    Me.Memo_Ajouter_Texte_Fin(Msg)
                    ' The attachment is already stored, so the dialog result becomes OK even if
                    ' the note edit is later discarded.
                    _SaisieEnregistree = True
                Else
                    'Erreur
                    Msg = Me._App_memo.ErrorMsg
                    MsgBox(Msg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Caption)
                End If
            End If
            .Dispose()
        End With
        Me._ActionEnCours = False
    End Sub
    ''' <summary>
    ''' Fetches every remote attachment in one server session, then marks the rows as local. For
    ''' example, rows with ids 12 (size 0), 15 (300) and 18 (0) give the list {12, 18}.
    ''' </summary>
    Private Sub PJ_Synchroniser_Tout()
        If _ActionEnCours Then Return
        _ActionEnCours = True
        Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        ' Returns with the normal cursor when there is nothing to fetch.
        Dim PiecesJointesDistantes() As dsDocHeader1.crmd_doc_headerRow = Me.ds_ListePJ.crmd_doc_header.Select("taille_zip_body=0")
        If PiecesJointesDistantes.Length = 0 Then
            Cursor.Current = Cursors.Default
            _ActionEnCours = False
            Return
        End If
        Dim liste_id_doc As New List(Of Integer)
        Dim row As dsDocHeader1.crmd_doc_headerRow
        For Each row In PiecesJointesDistantes
            liste_id_doc.Add(row.id_doc)
        Next row
        ' When the fetch fails, the rows keep size 0, so they still show the sync icon and can be
        ' retried.
        If Not Me.PJ_Synchro_Ponctuelle(liste_id_doc) Then
            Cursor.Current = Cursors.Default
            _ActionEnCours = False
            Return
        End If
        For Each row In PiecesJointesDistantes
            ' 1 is only a non-zero marker. The formatter, Formulaire_Agencer and PJ_Consulter test
            ' only for zero; the real size is not known here.
            row.taille_zip_body = 1
        Next row
        Me.gri_ListePJ.Refresh()
        Me.Formulaire_Agencer()
        Cursor.Current = Cursors.Default
        _ActionEnCours = False
    End Sub
    ''' <summary>
    ''' Opens the selected attachment with the application associated with its file type. A remote
    ''' document is fetched first and marked local. The body is then extracted to a temporary file,
    ''' which is started as a process.
    ''' </summary>
    Private Sub PJ_Consulter()
        If Me.gri_ListePJ.CurrentRowIndex = -1 Then Return
        If Me._ActionEnCours Then Return
        Dim Path_Fichier_Temp As String = ""
        Dim Extension As String = ""
        Dim Caption As String = g_Local.GetText("_#1090", "Visualisation d'une pièce jointe")
        Dim proc As Process, row As dsDocHeader1.crmd_doc_headerRow
        Dim rowView As DataRowView
        Dim liste_id_doc As List(Of Integer)
        _ActionEnCours = True
        Cursor.Current = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
        ' Goes through the view so that the index matches the displayed, possibly sorted, order.
        rowView = Me.dv_ListePJ.Item(Me.gri_ListePJ.CurrentRowIndex)
        row = CType(rowView.Row, dsDocHeader1.crmd_doc_headerRow)
        ' Only a document not yet stored locally needs a server fetch before extraction.
        If row.taille_zip_body = 0 Then
            liste_id_doc = New List(Of Integer)
            liste_id_doc.Add(row.id_doc)
            If Not Me.PJ_Synchro_Ponctuelle(liste_id_doc) Then
                Cursor.Current = Cursors.Default
                _ActionEnCours = False
                Return
            End If
            row.taille_zip_body = 1
            Me.gri_ListePJ.Refresh()
            Me.Formulaire_Agencer()
        End If
        'Récupération du document sur le disque dur
        If Not Me._App_memo.Extract_PJ_To_TempFile(row, Path_Fichier_Temp) Then
            Cursor.Current = Cursors.Default
            MsgBox(Me._App_memo.ErrorMsg, MsgBoxStyle.Exclamation, Caption)
            _ActionEnCours = False
            Return
        Else
            ' Starting a process on a file path launches the program registered for that file
            ' type. A failure only shows a message.
            proc = New Process()
            proc.StartInfo.FileName = Path_Fichier_Temp
            Try
                proc.Start()
            Catch
                MsgBox(g_Local.GetText("_#1091", "Le démarrage de l'application associée au fichier a échoué"), MsgBoxStyle.Exclamation, Caption)
            Finally
                ' Close releases the process object's resources without stopping the program it
                ' started.
                proc.Close()
            End Try
        End If
        Cursor.Current = Cursors.Default
        _ActionEnCours = False
    End Sub
    ''' <summary>
    ''' Runs one server session for the given document ids, in a fixed order: begin, fetch
    ''' documents, end. When beginning fails, nothing has to be ended. When the fetch fails, the
    ''' session is closed with Termine_Synchro_Client_Serveur(True). Every failure shows
    ''' CompteRendu_Session and returns False.
    ''' </summary>
    Private Function PJ_Synchro_Ponctuelle(ByVal p_Tab_Id_Doc As List(Of Integer)) As Boolean
        Dim Caption As String = g_Local.GetText("_#1092", "Synchronisation ponctuelle d'une pièce jointe")
        _frmProg = New CalreVo.Kernel.frmProgression()
        If p_Tab_Id_Doc.Count = 1 Then
            _frmProg.Titre = g_Local.GetText("_#1093", "Récupération du document sur le serveur")
        Else
            _frmProg.Titre = g_Local.GetText("_#1180", "Récupération des documents sur le serveur")
        End If
        ' Progress starts at 10 and ends at 90. In between, the synchro object's own percentage is
        ' shown through the refresh handler.
        _frmProg.ConfigurerMinimum()
        _frmProg.Show()
        _frmProg.ModifierProgression1(10, "")
        ' The handler writes to _frmProg, so it is attached only after the progress window exists.
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf PJ_Synchro_Rafraichir_Fenetre_Progression
        System.Windows.Forms.Application.DoEvents()
        If Not _AppSynchro.Debute_Synchro_Client_Serveur_Ponctuelle() Then
            _frmProg.Close()
            _frmProg.Dispose()
            Cursor.Current = Cursors.Default
            MsgBox(Me._AppSynchro.CompteRendu_Session, MsgBoxStyle.Exclamation, Caption)
            Return False
        End If
        If Me._AppSynchro.Effectue_Session_Synchro_Documents_Ponctuelle(p_Tab_Id_Doc) = False Then
            _AppSynchro.Termine_Synchro_Client_Serveur(True)
            _frmProg.Close()
            _frmProg.Dispose()
            Cursor.Current = Cursors.Default
            MsgBox(Me._AppSynchro.CompteRendu_Session, MsgBoxStyle.Exclamation, Caption)
            Return False
        End If
        _frmProg.ModifierProgression1(90, "")
        _AppSynchro.Termine_Synchro_Client_Serveur_Ponctuelle()
        _frmProg.Close()
        _frmProg.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Raised by _AppSynchro during the session. It shows its current percentage and keeps the
    ''' progress window in front.
    ''' </summary>
    Private Sub PJ_Synchro_Rafraichir_Fenetre_Progression()
        _frmProg.ModifierProgression1(Me._AppSynchro.PourcentageProgression, "")
        _frmProg.BringToFront()
    End Sub
    ''' <summary>
    ''' Removes the selected attachment after a Yes/No confirmation. On success the list is reloaded
    ''' and the dialog result becomes OK. Marker lines already in the note text stay unchanged.
    ''' </summary>
    Private Sub PJ_Supprimer()
        If Me.gri_ListePJ.CurrentRowIndex = -1 Then Return
        If Me._ActionEnCours Then Return
        Me._ActionEnCours = True
        Dim rowView As DataRowView = Me.dv_ListePJ.Item(Me.gri_ListePJ.CurrentRowIndex), Caption As String, Msg As String
        Dim row As dsDocHeader1.crmd_doc_headerRow = CType(rowView.Row, dsDocHeader1.crmd_doc_headerRow)
        Dim file As String = My.Computer.FileSystem.GetName(row.nom_fichier)
        Caption = g_Local.GetText("_#1181", "Suppression d'une pièce jointe")
        Msg = g_Local.GetText("_#1182", "La pièce jointe '%1' va être supprimée de la liste.", row.nom_fichier) & ControlChars.CrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        If MsgBox(Msg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Caption) = MsgBoxResult.No Then
            Me._ActionEnCours = False
            Return
        End If
        ' When removal fails, the list is not reloaded, so the row stays visible.
        If Me._App_memo.Remove_PJ(row.id_doc) Then
            Me.PJ_Charger_Liste()
            Me._SaisieEnregistree = True
        End If
        Me._ActionEnCours = False
    End Sub
#End Region

#Region "Glisser-Déposer des PJ"
    ''' <summary>
    ''' Nothing while no drop zone is open. PJ_CloseEvent resets it when the window closes.
    ''' </summary>
    Private _frmDropZone As CalreVo.Doc.frmDropZone
    ''' <summary>
    ''' Opens a single drop-zone window and records it as open in the user settings, so it reopens
    ''' on the next activation. It wires the drop, escape and close events and greys the toolbar
    ''' button while the window is shown.
    ''' </summary>
    Private Sub PJ_Ouvrir_Fenetre_DropZone()
        If Not Me._frmDropZone Is Nothing Then Return
        Me._frmDropZone = New frmDropZone()
        With _frmDropZone
            .SetTexteAttente(g_Local.GetText("_#1183", "Glisser-Déposer ici un document à ajouter dans ReflexClient"))
            g_AppLayer.UserBaseSettings.frmDropZone_Memo_Open = True
            AddHandler .DropEvent, AddressOf PJ_DropEvent
            AddHandler .EscapeEvent, AddressOf PJ_EscapeEvent
            AddHandler .FormClosed, AddressOf PJ_CloseEvent
            .Show()
        End With
        Me.btn_ts_PJ_DragDrop.Image = resImages.dragdropWindow_Grey
    End Sub
    ''' <summary>
    ''' Called when this form closes. DoEvents lets the drop zone's FormClosed run PJ_CloseEvent,
    ''' which clears the setting. The setting is then set back to True, so the next note form opens
    ''' the drop zone again.
    ''' </summary>
    Private Sub PJ_Fermer_Fenetre_DropZone()
        If Not Me._frmDropZone Is Nothing Then
            Me._frmDropZone.Close()
            'Permet d'attendre que la fenêtre soit effectivement fermée
            System.Windows.Forms.Application.DoEvents()
            g_AppLayer.UserBaseSettings.frmDropZone_Memo_Open = True
        End If
    End Sub
    ''' <summary>
    ''' Escape in the drop zone closes this form through the discard path, like Escape here.
    ''' </summary>
    Public Sub PJ_EscapeEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._Btn_Escape_clic = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs when the drop zone closes for any reason. It detaches handlers, disposes and clears the
    ''' reference, records the zone as closed and restores the button image.
    ''' </summary>
    Public Sub PJ_CloseEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        RemoveHandler _frmDropZone.DropEvent, AddressOf PJ_DropEvent
        RemoveHandler _frmDropZone.FormClosed, AddressOf PJ_CloseEvent
        _frmDropZone.Dispose()
        _frmDropZone = Nothing
        g_AppLayer.UserBaseSettings.frmDropZone_Memo_Open = False
        Me.btn_ts_PJ_DragDrop.Image = resImages.dragdropWindow
    End Sub
    ''' <summary>
    ''' Adds a dropped file's bytes as an attachment, following the same save-first pattern as
    ''' PJ_Nouveau. Feedback appears as temporary text in the drop zone. Drops that arrive during
    ''' another action are ignored.
    ''' </summary>
    Public Sub PJ_DropEvent(ByVal sender As Object, ByVal p_path_fichier As String, ByVal p_buffer() As Byte)
        If Me._ActionEnCours Then Return 'le drag-drop n'était pas autorisé
        Me._ActionEnCours = True
        'Validation du formulaire
        If _ModeSaisie = eModeSaisie.Creation Then
            ' A new note must be saved and reloaded first, so that the buffer is attached to an
            ' existing id.
            If Memo_Saisie_Enregistrer(False) Then
                If _SaisieEnregistree Then
                    Memo_Saisie_Charger()
                End If
            Else
                Me._ActionEnCours = False
                Return
            End If
        End If
        Dim Caption As String, Msg As String, s As String
        If Me._App_memo.Add_PJ_Buffer(Me.ds_DetailMemo, p_path_fichier, p_buffer) Then
            s = g_Local.GetText("_#1184", "[%1] a été ajouté aux pièces jointes", My.Computer.FileSystem.GetName(p_path_fichier))
            ' Tells the user in the drop zone which file name was added.
            Me._frmDropZone.SetTexteTemporaire(s)
            'Enregistrement du fichier
            Me.PJ_Charger_Liste()
            Msg = ">> " & g_Local.GetText("_#1179", "Pièce jointe") & " : " & My.Computer.FileSystem.GetName(p_path_fichier)
            Me.Memo_Ajouter_Texte_Fin(Msg)
            _SaisieEnregistree = True
        Else
            'Erreur
            s = StrDup(30, "*") & ControlChars.CrLf & Me._App_memo.ErrorMsg & ControlChars.CrLf & ControlChars.CrLf & StrDup(30, "*")
            ' The error is framed by two lines of 30 asterisks in the drop zone and is also shown
            ' in a message box brought to the foreground.
            Me._frmDropZone.SetTexteTemporaire(s)
            Caption = g_Local.GetText("_#1177", "Ajout d'une pièce jointe")
            Msg = Me._App_memo.ErrorMsg
            MsgBox(Msg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground, Caption)
        End If
        Me._ActionEnCours = False
    End Sub
#End Region

#Region "Events composants"
    ''' <summary>
    ''' Opens a mail to the note's creator. The button is enabled only when that user has an email.
    ''' </summary>
    Private Sub txt_user_creation_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_User_creation.LeftButtonClick
        If Not _FormulaireCharge Then Return
        Me.Envoi_mail_user(Me.row_DetailMemo.id_user_creation)
    End Sub
    Private Sub txt_user_modif_LeftButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_User_Modif.LeftButtonClick
        If Not _FormulaireCharge Then Return
        Me.Envoi_mail_user(Me.row_DetailMemo.id_user_modif)
    End Sub
    ''' <summary>
    ''' Recolours the note when the user picks another category, replacing any colour chosen by
    ''' hand. It is ignored while code is loading data.
    ''' </summary>
    Private Sub cbo_CategorieMemo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_CategorieMemo.SelectedIndexChanged
        If Not _FormulaireCharge Then Return
        ' Compares with the last applied category, so selecting the same category again leaves a
        ' custom colour in place.
        If Me.cbo_CategorieMemo.SelectedValueMember <> _Dernier_Id_Categorie Then
            ' The colour is looked up from the category id in the row, which the combo binding has
            ' updated.
            Me.row_DetailMemo.code_couleur = g_AppCache.Get_couleur_CategorieMem(Me.row_DetailMemo.id_categorie_memo)
            Me.Memo_Coloriser(System.Drawing.Color.FromArgb(row_DetailMemo.code_couleur))
            _Dernier_Id_Categorie = Me.row_DetailMemo.id_categorie_memo
        End If
    End Sub
    ''' <summary>
    ''' Enables the edit menu items for the active rich text box according to its selection and the
    ''' clipboard. The menu actions themselves always work on txt_Memo.
    ''' </summary>
    Private Sub popr_ts_Edition_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles popr_ts_Edition.Opening
        Dim c As CalreVo.Controls.VSRichTextBox
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSRichTextBox Then
            c = CType(Me.ActiveControl, CalreVo.Controls.VSRichTextBox)
            Me.pop_ts_EditionCopier.Enabled = (c.SelectionLength > 0)
            Me.pop_ts_EditionCouper.Enabled = (c.SelectionLength > 0)
            Me.pop_ts_EditionColler.Enabled = c.CanPaste(DataFormats.GetFormat(DataFormats.Rtf))
            Me.pop_ts_EditionSupprimer.Enabled = (c.SelectionLength > 0)
            Me.pop_ts_EditionSelectionnerTout.Enabled = (c.TextLength > 0)
        End If
    End Sub
    Private Sub mnu_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EditionCopier.Click
        Me.txt_Memo.Copy()
    End Sub
    Private Sub mnu_Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EditionCouper.Click
        Me.txt_Memo.Cut()
    End Sub
    Private Sub mnu_Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EditionColler.Click
        Me.txt_Memo.Paste()
    End Sub
    Private Sub mnu_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EditionSupprimer.Click
        Me.txt_Memo.SelectedText = ""
    End Sub
    Private Sub mnu_SelectionnerTout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EditionSelectionnerTout.Click
        Me.txt_Memo.SelectAll()
    End Sub
    ''' <summary>
    ''' OnClosing reads this flag and saves without asking for confirmation.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Annuler is handled exactly like Escape: the current edit is discarded.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Inserts the current date and time at the caret, followed by a space.
    ''' </summary>
    Private Sub btn_Insert_Today_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Insert_Today.Click
        Me.Memo_Inserer_Texte(DateTimeTools.NowInMinutesToLocalString)
    End Sub
    Private Sub btn_Insert_User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Insert_User.Click
        Me.Memo_Inserer_Texte(g_WinUser.Prenom & " " & g_WinUser.Nom)
    End Sub
    Private Sub btn_Insert_LienFichier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Insert_LienFichier.Click
        Dim openFileDialog1 As New OpenFileDialog
        Dim s As String = "", i As Integer
        With openFileDialog1
            .InitialDirectory = System.IO.Directory.GetCurrentDirectory
            .Filter = "All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = False
            .Multiselect = True
            .Title = "Insertion d'un lien vers un ou plusieurs fichiers"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' GetUpperBound(0) is the last index, so a single file gives one link with no line
                ' break.
                If .FileNames.Length > 0 Then
                    For i = 0 To .FileNames.GetUpperBound(0)
                        If i = 0 Then
                            s = "<file://" & .FileNames(i) & ">"
                        Else
                            s &= ControlChars.CrLf & "<file://" & .FileNames(i) & ">"
                        End If
                    Next i
                    Me.Memo_Inserer_Texte(s)
                End If
            End If
        End With
    End Sub
    Private Sub btn_Contacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Contacts.Click
        Me.Memo_Ouvrir_Fenetre_Contacts()
    End Sub
    ''' <summary>
    ''' Lets the user override the category colour. The colour is stored as ARGB in the row and
    ''' saved with the note, and the dialog's custom palette is kept on g_WinUser for next time.
    ''' </summary>
    Private Sub btn_Couleur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Couleur.Click
        With Me.ColorDialog1
            .Color = Me.txt_Memo.BackColor
            .CustomColors = g_WinUser.App_Notes_CustomColors
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.row_DetailMemo.code_couleur = .Color.ToArgb
                Me.Memo_Coloriser(.Color)
                g_WinUser.App_Notes_CustomColors = .CustomColors
            End If
        End With
    End Sub

    Private Sub btn_ts_PJ_Consulter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_PJ_Consulter.Click
        Me.PJ_Consulter()
    End Sub
    Private Sub btn_ts_PJ_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_PJ_Nouveau.Click
        Me.PJ_Nouveau()
    End Sub
    Private Sub btn_ts_PJ_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_PJ_Supprimer.Click
        Me.PJ_Supprimer()
    End Sub
    ''' <summary>
    ''' Toggles the drop zone. Closing it runs PJ_CloseEvent, and DoEvents lets that handler finish
    ''' before this method returns.
    ''' </summary>
    Private Sub btn_ts_PJ_DragDrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_PJ_DragDrop.Click
        If Me._frmDropZone Is Nothing Then
            Me.PJ_Ouvrir_Fenetre_DropZone()
        Else
            Me._frmDropZone.Close()
            'Permet d'attendre que la fenêtre soit effectivement fermée
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    Private Sub btn_ts_PJ_Synchroniser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_PJ_Synchroniser.Click
        Me.PJ_Synchroniser_Tout()
    End Sub

    ''' <summary>
    ''' Opens a clicked link, such as one inserted by the file-link button. Any failure to start it
    ''' is ignored.
    ''' </summary>
    Protected Sub Link_Clicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txt_Memo.LinkClicked
        Try
            System.Diagnostics.Process.Start(e.LinkText)
        Catch
            ' Do Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Called for each printed page. The helper lays out the text added in btn_Imprimer_Click and
    ''' adds the page footer.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        _Win_Print.NewPage()
        _Win_Print.Imprimer_Texte(e)
        _Win_Print.Imprimer_bas_page(e, False)
    End Sub
    ''' <summary>
    ''' Builds the printout from what the controls display: two lines of 150 dashes around the
    ''' creation date, creator and category, then the memo text. It then prints directly.
    ''' </summary>
    Private Sub btn_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Imprimer.Click
        _Win_Print.Nouveau_Texte("")
        _Win_Print.Ajouter_Texte(New String("-"c, 150))
        _Win_Print.Ajouter_Texte("Note créée le : " & dat_Date_creation.Text & "        par : " & txt_User_creation.Text)
        _Win_Print.Ajouter_Texte("Catégorie    : " & cbo_CategorieMemo.SelectedDisplayMember)
        _Win_Print.Ajouter_Texte(New String("-"c, 150) & ControlChars.CrLf)
        _Win_Print.Ajouter_Texte(Me.txt_Memo.Text)
        _Win_Print.Impression_Directe()
    End Sub
#End Region
#End Region

End Class
