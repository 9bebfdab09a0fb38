' Runs a dialog that creates or edits one metadata field definition of a table, held as a single
' row in dsMetaChamp0.crmp_meta_champ. The caller sets the public fields and then calls
' Formulaire_Configurer with a mode. That call builds the claAppMeta access object, fills the
' combos, binds the controls to the row, and then either creates a new row or loads the existing
' one. On close, OnClosing takes one of four paths: abandon, save with or without confirmation, or
' keep the form open. DialogResult is Abort when the entry is abandoned, OK when a write
' succeeded, and Cancel otherwise. _Flag_RAZ_Meta_Necessaire tells the caller that a confirmed
' edit will erase the field's stored data.
Option Explicit On
Option Strict On

Imports ReflexClient.StorageArea

Imports CalreVo.Kernel.DatasetTools
Imports CalreVo.Controls

Public Class frmAdminMetaSaisie

    ' =================================================================================
    '  Recuperation des donnees du formulaire
    ' =================================================================================
    Public _Id_Table As eSchemaTable
    ''' <summary>
    ''' Shown read-only in txt_Table by Formulaire_Configurer.
    ''' </summary>
    Public _Lib_Table As String
    ''' <summary>
    ''' Identifies the row loaded in Modification mode; it must be set before Formulaire_Configurer,
    ''' otherwise the load finds no row and fails.
    ''' </summary>
    Public _Id_Meta_champ As Integer = 0
    ''' <summary>
    ''' Passed to New_Detail_Meta_champ when a new field is created.
    ''' </summary>
    Public _Ecran_num_colonne As Integer = 0
    ''' <summary>
    ''' Output for the caller: it stays True only after a confirmed edit that requires a reset has
    ''' been saved; it is cleared on configure, on refusal and on a failed update.
    ''' </summary>
    Public _Flag_RAZ_Meta_Necessaire As Boolean = False

    ' =================================================================================
    '  Les variables propres au form de MetaSaisie Table
    ' =================================================================================
    Private ds_DetailMetaChamp As dsMetaChamp0
    ''' <summary>
    ''' The edited row, always index 0 of the table. Formulaire_Agencer, the type-change handler and
    ''' the reset detection all read it, so Meta_champ_Saisie_Initialiser or
    ''' Meta_champ_Saisie_Charger must have run first.
    ''' </summary>
    Private row_DetailMetaChamp As dsMetaChamp0.crmp_meta_champRow

    ''' <summary>
    ''' Created in Formulaire_Configurer from the user's environment, the user and _Id_Table; every
    ''' read and write goes through it, and its ErrorMsg is shown after a failure.
    ''' </summary>
    Private _App_Meta As AppLayer.claAppMeta

    ''' <summary>
    ''' Guard for cbo_Type_champ_SelectedIndexChanged: while False, combo changes raised by loading,
    ''' binding, saving or rejecting are ignored.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Set by Initialiser (Creation) or Charger (Modification); it selects the paths taken in
    ''' OnClosing and Meta_champ_Saisie_Enregistrer.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' Set only after a successful database write; OnClosing maps it to OK or Cancel.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' When set, saving skips the plain confirmation question; it is reset if the save fails.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False

    ''' <summary>
    ''' Set by both the Escape key and btn_Annuler, so either one closes without saving.
    ''' </summary>
    Private _Btn_Escape_clic As Boolean = False

    Private _ToolTip As New ToolTip
    ''' <summary>
    ''' Validates the form's VSTextBox controls before any save.
    ''' </summary>
    Private _oVSCtlManager As New VSCtlManager

    ''' <summary>
    ''' Only localises the labels and creates the empty dataset; no data exists until
    ''' Formulaire_Configurer is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Formulaire_Initialiser()
    End Sub

#Region "Gestion de la saisie Utilisateur"

    ''' <summary>
    ''' Escape marks the close as an abandon, so OnClosing discards edits and returns Abort.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ' ==================================================
    ' Traitement de la fermeture du Form
    ' ==================================================
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' List of possible cases 
        ' 1. User clicked on Btn_Escape :
        '     We must cancel everything and exit without saving.
        ' 2. User clicked on Btn_OK :
        '     We must Save and exit if possible 
        ' 3. User clicked on Btn_Cancel :
        '     We must Save (existing record) or Cancel (new record) 
        '     Then exit
        If _Btn_Escape_clic Then
            ' Cancels the pending binding edit and rejects the row changes; for a new field this
            ' removes the unsaved row.
            Me.Meta_champ_Saisie_Abandonner()

            Me.DialogResult = DialogResult.Abort
        ElseIf Not _Btn_OK_clic AndAlso _ModeSaisie = eModeSaisie.Creation Then
            ' A new field closed any way other than OK (for example from the title bar) is
            ' discarded without a question.
            Me.Meta_champ_Saisie_Abandonner()

            Me.DialogResult = DialogResult.Abort
        ElseIf Me.Meta_champ_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            ' Example: editing, closing from the title bar and answering No returns True with
            ' nothing written, so the result is Cancel.
            Me.DialogResult = CType(IIf(_SaisieEnregistree, DialogResult.OK, DialogResult.Cancel), DialogResult)
        Else
            ' Validation or the write failed. The form stays open, and the OK flag is cleared so a
            ' later close asks for confirmation again.
            _Btn_OK_clic = False
            e.Cancel = True
        End If
    End Sub

    ' ==================================================
    ' Gestion du form
    ' ==================================================
    Private Sub Formulaire_Initialiser()
        ' Tooltips appear after 300 ms, even when the form is not active.
        Me._ToolTip.AutomaticDelay = 300
        Me._ToolTip.ShowAlways = True

        ' Localisation 
        Me.Formulaire_Localiser()

        ' Created once; the bindings set up in Formulaire_Plug_Champs point at this instance, so
        ' it must not be replaced later.
        Me.ds_DetailMetaChamp = New dsMetaChamp0
    End Sub

    ' ==================================================
    ' Gestion du form : Internationalisation
    ' ==================================================
    Private Sub Formulaire_Localiser()
        ' Each GetText call takes a resource key and the French default text.
        Me.txt_Table.LabelText = g_Local.GetText("_#0419", "Table")
        Me.txt_num_champ.LabelText = g_Local.GetText("_#0420", "Numéro du champ")
        Me.txt_lib_champ.LabelText = g_Local.GetText("_#0092", "Libellé")
        Me.chk_Actif.LabelText = g_Local.GetText("_#0421", "Champ actif")
        Me.txt_ecran_num_colonne.LabelText = g_Local.GetText("_#0422", "Colonne à l'écran")
        Me.txt_ecran_num_ligne.LabelText = g_Local.GetText("_#0423", "Ligne à l'écran")
        Me.cbo_Type_champ.LabelText = g_Local.GetText("_#0424", "Type de champ")
        Me.txt_nb_decimale.LabelText = g_Local.GetText("_#0425", "Nombre de décimales")
        Me.btn_OK.Text = g_Local.GetText("_#0368", "OK")
        Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

    ' ==================================================
    ' Gestion du form : Controles dynamiques
    ' ==================================================
    Private Sub Formulaire_Agencer()
        ' The list combo appears only for LISTE fields and the decimals box only for DECIMAL
        ' fields; both read the type currently in the row.
        Me.cbo_Meta_list.Visible = (row_DetailMetaChamp.type_champ = eMetaTypeChamp.LISTE)
        Me.txt_nb_decimale.Visible = (row_DetailMetaChamp.type_champ = eMetaTypeChamp.DECIMAL)
    End Sub

    '' ==================================================
    '' Gestion du form : - Initialisation des lignes combos dynamiques
    ''                   - Affichage titre
    '' ==================================================
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean
        ' Both outputs are reset on every configure, so earlier results do not leak into a new
        ' session.
        Me._SaisieEnregistree = False
        Me._Flag_RAZ_Meta_Necessaire = False

        ' _Id_Table must be set before this call because the access object is scoped to that
        ' table.
        Me._App_Meta = New AppLayer.claAppMeta(g_WinUser.ID_Env, g_WinUser.ID_User, _Id_Table)

        Me.txt_Table.BoxText = Me._Lib_Table

        ' The combos receive their data sources here, before Formulaire_Plug_Champs binds them to
        ' the row.
        Me.Formulaire_Charger_ComboBox()

        ' ==================================================================================
        ' Gestion du chargement des données
        ' -----------------------------------------------------------------------------------
        Me.Formulaire_Plug_Champs()

        ' Returns False when creation is refused or the record is not found; the caller should
        ' then not rely on the form.
        If p_Mode = eModeSaisie.Creation Then
            Formulaire_Configurer = Me.Meta_champ_Saisie_Initialiser()
        Else
            Formulaire_Configurer = Me.Meta_champ_Saisie_Charger()
        End If

    End Function

    ''' <summary>
    ''' Data binding
    ''' </summary>
    Private Sub Formulaire_Plug_Champs()
        ' 1. Data 
        Me.txt_num_champ.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.num_champ")
        Me.txt_ecran_num_colonne.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.ecran_num_colonne")
        Me.txt_ecran_num_ligne.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.ecran_num_ligne")
        Me.txt_lib_champ.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.lib_champ")
        Me.txt_nb_decimale.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.nb_decimale")

        ' The combos store the ValueMember (id of the type, id_meta_list) in the row, not the
        ' displayed text.
        Me.cbo_Type_champ.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.type_champ")
        Me.cbo_Meta_list.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.id_meta_list")

        Me.chk_Actif.BindData(Me.ds_DetailMetaChamp, "crmp_meta_champ.actif")
    End Sub

    '' ==================================================
    '' Gestion du form : - Initialisation Combo Box type champ
    ''           - Initialisation Combo Box Meta list
    '' ==================================================
    Private Sub Formulaire_Charger_ComboBox()
        ' dt_TypeChamp must be filled before it becomes the combo source.
        Me._App_Meta.Fill_Liste_Type_Champ()
        With Me.cbo_Type_champ
            .DataSource = Me._App_Meta.dt_TypeChamp
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .Item0ForeColor = Color.Black
        End With

        With Me.cbo_Meta_list
            ' List choices display lib_meta_list and store id_meta_list.
            .DataSource = Me._App_Meta.ds_MetaList.crmp_meta_list
            .DisplayMember = "lib_meta_list"
            .ValueMember = "id_meta_list"
        End With
    End Sub

#End Region

#Region "Gestion de la saisie des metadonnees"

    ''' <summary>
    ''' Asks the access layer to add a blank row for the given screen column, then makes row 0 the
    ''' edited row and switches to Creation mode.
    ''' </summary>
    Private Function Meta_champ_Saisie_Initialiser() As Boolean
        Me._FormulaireCharge = False

        ' On failure, the message includes the access layer's ErrorMsg and the mode is left unset.
        If Not Me._App_Meta.New_Detail_Meta_champ(Me.ds_DetailMetaChamp, _Ecran_num_colonne) Then
            Dim txt_msg As String
            Dim lbl_msgbox As String
            lbl_msgbox = g_Local.GetText("_#0294", "Création d'un champ")
            txt_msg = g_Local.GetText("_#0058", "Création impossible") _
                    & " : " & Me._App_Meta.ErrorMsg

            MsgBox(txt_msg, MsgBoxStyle.Critical, lbl_msgbox)
            Return False
        End If

        Me.row_DetailMetaChamp = CType(Me.ds_DetailMetaChamp.crmp_meta_champ.Rows(0), dsMetaChamp0.crmp_meta_champRow)
        Me._ModeSaisie = eModeSaisie.Creation

        Me.Formulaire_Agencer()
        Me._FormulaireCharge = True

        ' Points the bound controls at row 0.
        Me.BindingContext(ds_DetailMetaChamp.crmp_meta_champ).Position = 0

        Me.Text = g_Local.GetText("_#0295", "Nouveau Champ")

        Me.ActiveControl = Me.txt_lib_champ
        Me.txt_lib_champ.Focus()

        Return True
    End Function

    '' ==================================================
    '' Utilisation du dataset : ds_DetailMetaChamp
    '' ==================================================
    Private Function Meta_champ_Saisie_Charger() As Boolean
        Me._FormulaireCharge = False

        ' Fills the dataset with the row whose id is _Id_Meta_champ.
        Me._App_Meta.Fill_Detail_Meta_champ(Me.ds_DetailMetaChamp, _
                _Id_Meta_champ)

        ' No matching row: an error is shown, the form is hidden if visible, and the call returns
        ' False.
        If Me.ds_DetailMetaChamp.crmp_meta_champ.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Meta champ' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Return False
        End If

        Me.row_DetailMetaChamp = CType(Me.ds_DetailMetaChamp.crmp_meta_champ.Rows(0), dsMetaChamp0.crmp_meta_champRow)
        Me._ModeSaisie = eModeSaisie.Modification

        Me.Formulaire_Agencer()
        Me._FormulaireCharge = True

        ' Makes the loaded values the Original version. HasChanges and
        ' Meta_Detecter_RAZ_Necessaire compare against it, and without it the row would have no
        ' Original version.
        Me.ds_DetailMetaChamp.AcceptChanges()

        Me.BindingContext(ds_DetailMetaChamp.crmp_meta_champ).Position = 0

        ' Title reads "Champ #" followed by the record id.
        Me.Text = g_Local.GetText("_#0296", "Champ") & " #" & Me.row_DetailMetaChamp.id_meta_champ

        Me.ActiveControl = Me.txt_lib_champ
        Me.txt_lib_champ.Focus()

        Return True
    End Function

    Private Function Meta_champ_Saisie_Valider() As Boolean
        If Not Me._oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' True means the form may close; False keeps it open. p_Confirmer asks before writing.
    ''' </summary>
    Private Function Meta_champ_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        Dim lbl_msg As String
        Dim lbl_msgbox As String

        ' An invalid entry stops here, before anything is committed.
        If Not Me.Meta_champ_Saisie_Valider() Then Return False

        ' Pushes values still held in the controls into the row, so HasChanges and the
        ' Original/Current comparisons see the latest input.
        Me.BindingContext(ds_DetailMetaChamp.crmp_meta_champ).EndCurrentEdit()

        ' Answering No for a new field rejects the row and returns True, so the form closes with
        ' Cancel.
        If Me._ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                lbl_msgbox = g_Local.GetText("_#0294", "Création d'un champ")
                lbl_msg = g_Local.GetText("_#0297", "Voulez-vous enregistrer le nouveau champ ?")

                If MsgBox(lbl_msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, lbl_msgbox) = MsgBoxResult.No Then
                    Me.Meta_champ_Data_Annuler()
                    Return True
                End If
            End If

            Return Me.Meta_champ_Data_Creer()
        Else
            ' Nothing changed: the form closes without a question or a write.
            If Not HasChanges(ds_DetailMetaChamp) Then Return True

            ' Detection runs before the plain question. When a reset is needed, that question is
            ' replaced by the stronger warning, which is asked even after OK.
            Me._Flag_RAZ_Meta_Necessaire = Me.Meta_Detecter_RAZ_Necessaire()
            If p_Confirmer AndAlso Not Me._Flag_RAZ_Meta_Necessaire Then
                lbl_msgbox = g_Local.GetText("_#0298", "Modification d'un champ")
                lbl_msg = g_Local.GetText("_#0299", "Voulez-vous enregistrer les modifications apportées à ce champ ?")

                If MsgBox(lbl_msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, lbl_msgbox) = MsgBoxResult.No Then
                    Me.Meta_champ_Data_Annuler()
                    Return True
                End If
            End If

            If Me._Flag_RAZ_Meta_Necessaire Then
                lbl_msgbox = g_Local.GetText("_#0298", "Modification d'un champ")

                lbl_msg = g_Local.GetText("_#0979", "Cette action va effacer définitivement toutes les données contenues dans ce champ.") _
                        & ControlChars.NewLine _
                        & g_Local.GetText("_#0980", "Confirmez vous les modifications apportées à ce champ ?")

                If MsgBox(lbl_msg, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, lbl_msgbox) = MsgBoxResult.No Then
                    ' Declining the warning clears the flag and restores the loaded values, and
                    ' the form still closes.
                    Me._Flag_RAZ_Meta_Necessaire = False
                    Me.Meta_champ_Data_Annuler()
                    Return True
                End If
            End If

            ' A failed update clears the flag and keeps the form open.
            If Me.Meta_champ_Data_Modifier() Then Return True
            Me._Flag_RAZ_Meta_Necessaire = False
            Return False
        End If
    End Function

    Private Sub Meta_champ_Saisie_Abandonner()
        ' Cancelling the binding edit first stops the control values from being committed after
        ' the rejection.
        Me.BindingContext(ds_DetailMetaChamp.crmp_meta_champ).CancelCurrentEdit()
        Me.Meta_champ_Data_Annuler()
    End Sub

    '' ==================================================
    '' Création du dataset : ds_DetailMetaChamp.crmp_meta_champ
    ''                       Add row, map controls
    '' ==================================================
    Private Function Meta_champ_Data_Creer() As Boolean
        ' The guard is off during the write so binding refreshes do not trigger the type-change
        ' handler.
        Me._FormulaireCharge = False

        ' AcceptChanges after success makes the saved values the new Original, so a later
        ' RejectChanges cannot undo them.
        If Me._App_Meta.Add_Detail_Meta_champ(Me.ds_DetailMetaChamp) Then
            Me.ds_DetailMetaChamp.AcceptChanges()

            Me._SaisieEnregistree = True

            Me._FormulaireCharge = True

            Return True
        End If

        Dim txt_msg As String
        Dim lbl_msgbox As String
        lbl_msgbox = g_Local.GetText("_#0294", "Création d'un champ")
        txt_msg = g_Local.GetText("_#0058", "Création impossible") & " : " & Me._App_Meta.ErrorMsg

        MsgBox(txt_msg, MsgBoxStyle.Critical, lbl_msgbox)
        ' On failure the row stays unaccepted, so the user can correct it and save again.
        Me._FormulaireCharge = True
        Return False
    End Function

    ''' <summary>
    ''' Same pattern as creation, but through Update_Detail_Meta_champ.
    ''' </summary>
    Private Function Meta_champ_Data_Modifier() As Boolean
        Me._FormulaireCharge = False

        If Me._App_Meta.Update_Detail_Meta_champ(Me.ds_DetailMetaChamp) Then
            Me.ds_DetailMetaChamp.AcceptChanges()

            Me._SaisieEnregistree = True

            Me._FormulaireCharge = True

            Return True
        Else
            ' Display an Error Message
            Dim txt_msg As String
            Dim lbl_msgbox As String
            lbl_msgbox = g_Local.GetText("_#0298", "Modification d'un champ")
            txt_msg = g_Local.GetText("_#0059", "Modification impossible") & " : " & Me._App_Meta.ErrorMsg

            MsgBox(txt_msg, MsgBoxStyle.Critical, lbl_msgbox)
        End If

        Me._FormulaireCharge = True
        Return False
    End Function

    ''' <summary>
    ''' RejectChanges restores every row to its Original values and removes a row that was added but
    ''' never accepted; the guard hides the combo events this raises.
    ''' </summary>
    Private Sub Meta_champ_Data_Annuler()
        Me._FormulaireCharge = False
        Me.ds_DetailMetaChamp.RejectChanges()
        Me._FormulaireCharge = True
    End Sub

    ''' <summary>
    ''' Compares Original and Current values of actif, type_champ and, for lists, id_meta_list; True
    ''' means saving would erase the field's data.
    ''' </summary>
    Private Function Meta_Detecter_RAZ_Necessaire() As Boolean
        Dim actif_Org As Boolean
        Dim actif_Cur As Boolean

        Dim type_champ_Org As Int16
        Dim type_champ_Cur As Int16

        Dim id_list_Org As Int16
        Dim id_list_Cur As Int16

        ' A row without an Original version cannot be compared, so an error is shown and no reset
        ' is reported.
        If Not Me.row_DetailMetaChamp.HasVersion(DataRowVersion.Original) Then
            MsgBox("Internal error : no original version found")
            Return False
        End If

        ' --------------------------------------------------------------------------
        '   1 - Actif (Original) = TRUE / Actif (Current) = FALSE
        '       RAZ nécessaire
        ' --------------------------------------------------------------------------
        actif_Org = CType(Me.row_DetailMetaChamp.Item("actif", DataRowVersion.Original), Boolean)
        actif_Cur = CType(Me.row_DetailMetaChamp.Item("actif", DataRowVersion.Current), Boolean)

        ' Only deactivation counts; switching from inactive to active does not.
        If actif_Org <> actif_Cur AndAlso Not actif_Cur Then Return True

        ' --------------------------------------------------------------------------
        '   2 - Types compatibles :
        '       - autre => text : PAS de RAZ nécessaire
        '       - autre => liste : RAZ nécessaire (sauf id -> id)
        ' --------------------------------------------------------------------------
        type_champ_Org = CType(Me.row_DetailMetaChamp.Item("type_champ", DataRowVersion.Original), Int16)
        type_champ_Cur = CType(Me.row_DetailMetaChamp.Item("type_champ", DataRowVersion.Current), Int16)

        ' TEXTE to any other type and BOOLEEN to anything but TEXTE need a reset. ENTIER or
        ' DECIMAL stay compatible with each other and TEXTE, and JOUR or JOUR_HEURE with each
        ' other and TEXTE. Example: DECIMAL to ENTIER gives False, JOUR to ENTIER gives True.
        ' Original types not listed never need a reset.
        Select Case type_champ_Org
            Case eMetaTypeChamp.TEXTE

                If type_champ_Org <> type_champ_Cur Then Return True

            Case eMetaTypeChamp.ENTIER, eMetaTypeChamp.DECIMAL

                If type_champ_Org <> type_champ_Cur Then
                    Select Case type_champ_Cur
                        Case eMetaTypeChamp.TEXTE, eMetaTypeChamp.ENTIER, eMetaTypeChamp.DECIMAL

                            ' Pas de RAZ nécessaire
                        Case Else

                            Return True
                    End Select
                End If

            Case eMetaTypeChamp.JOUR, eMetaTypeChamp.JOUR_HEURE

                If type_champ_Org <> type_champ_Cur Then
                    Select Case type_champ_Cur
                        Case eMetaTypeChamp.TEXTE, eMetaTypeChamp.JOUR, eMetaTypeChamp.JOUR_HEURE

                            ' Pas de RAZ nécessaire
                        Case eMetaTypeChamp.ENTIER, eMetaTypeChamp.DECIMAL
                            Return True
                        Case Else

                            Return True
                    End Select
                End If
            Case eMetaTypeChamp.BOOLEEN

                If type_champ_Org <> type_champ_Cur Then
                    Select Case type_champ_Cur
                        Case eMetaTypeChamp.TEXTE
                            Return False
                        Case Else
                            Return True
                    End Select
                End If
            Case eMetaTypeChamp.LISTE

                If type_champ_Org <> type_champ_Cur Then Return True

                ' For a field that stays a list, choosing a different list also needs a reset.
                id_list_Org = CType(Me.row_DetailMetaChamp.Item("id_meta_list", DataRowVersion.Original), Int16)
                id_list_Cur = CType(Me.row_DetailMetaChamp.Item("id_meta_list", DataRowVersion.Current), Int16)

                If id_list_Org <> id_list_Cur Then Return True
        End Select

        Return False
    End Function

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' Marks the close as an OK close, so saving skips the plain confirmation question.
        Me._Btn_OK_clic = True
        Me.Close()
    End Sub
    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Uses the same flag as Escape, so this button abandons the entry and returns Abort.
        Me._Btn_Escape_clic = True
        Me.Close()
    End Sub


    ''' <summary>
    ''' Changement du type de champ
    ''' </summary>
    Private Sub cbo_Type_champ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Type_champ.SelectedIndexChanged
        ' Runs only once loading is finished. Leaving LISTE clears the list id and selects the
        ' first list item, leaving DECIMAL sets the decimals to 0, and the layout is then
        ' refreshed.
        If Me._FormulaireCharge Then
            If Me.row_DetailMetaChamp.type_champ <> eMetaTypeChamp.LISTE Then
                Me.row_DetailMetaChamp.id_meta_list = 0
                Me.cbo_Meta_list.SelectedIndex = 0
            End If

            If Me.row_DetailMetaChamp.type_champ <> eMetaTypeChamp.DECIMAL Then
                Me.row_DetailMetaChamp.nb_decimale = 0
                Me.txt_nb_decimale.BoxText = CStr(0)
            End If

            Me.Formulaire_Agencer()
        End If
    End Sub


#End Region

End Class
