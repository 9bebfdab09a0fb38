Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Kernel.DatasetTools
Imports CalreVo.Controls

''' <summary>
''' Dialog for one product line of an opportunity. Set the public fields, call Formulaire_Configurer
''' and show the dialog only if it returns True. DialogResult is OK when a save happened, Cancel
''' when nothing was saved, and Abort when the entry was abandoned.
''' </summary>
Public Class frmDialogOpportProd

    ' Propriétés
    Public _Id_Opport As Integer = 0
    ''' <summary>
    ''' Read only in modification mode, to load the row. _Id_Opport is read only in creation mode.
    ''' </summary>
    Public _Id_Opport_prod As Integer = 0
    ''' <summary>
    ''' Stored into ordre_interet as a Byte, so it must stay within 0..255: a value of 300 raises an
    ''' OverflowException during creation.
    ''' </summary>
    Public _Ordre As Integer = 0

    ' Variables Objets
    Private ds_DetailOpportProd As dsOpportProd0
    Private row_DetailOpportProd As dsOpportProd0.crmd_opport_prodRow

    Private _App_OpportProd As claAppOpportProd

    '----------------------------------------------------
    ' 2. Variables de fonctionnement du formulaire
    '----------------------------------------------------
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Any mode other than Creation is saved as a modification, so a dialog that was never
    ''' configured still goes through HasChanges on close.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' Reset by Formulaire_Configurer and set only after a successful save. It alone decides
    ''' between OK and Cancel.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    Private _ToolTip As New ToolTip
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager

    ' -------------------------------------------------------
    '  Interception de la touche ESCAPE
    '  Arrêt de la saisie en cours
    ' -------------------------------------------------------
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' KeyPreview is on, so Escape reaches the form even when a child control has focus.
        If e.KeyCode = Keys.Escape Then

            ' Makes OnClosing abandon the entry without validating or asking.
            _Btn_Escape_clic = True
            Close()
            Return

        End If

    End Sub

    ' --------------------------------------------------------------------
    ' Intercepter la fermeture du formulaire
    ' --------------------------------------------------------------------
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Escape and Annuler both discard the edit. The Abort result also replaces the Cancel
        ' result set on btn_Annuler.
        If _Btn_Escape_clic Then

            Opport_prod_Saisie_Abandonner()
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Return

        End If

        ' Closing by the title bar during a creation discards the new row without asking.
        If Not _Btn_OK_clic AndAlso _ModeSaisie = eModeSaisie.Creation Then
            Opport_prod_Saisie_Abandonner()
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Return
        End If

        ' OK saves without a prompt. Any other close in modification mode asks first.
        If Opport_prod_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            ' True here also covers "nothing to save" and "user answered No", which both give
            ' Cancel.
            DialogResult = IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
        Else
            _Btn_OK_clic = False
            e.Cancel = True
        End If

    End Sub

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        '----------------------------------------------------
        ' Variables propres a la base
        '----------------------------------------------------
        Me.Formulaire_Initialiser()

    End Sub

    Private Sub Formulaire_Initialiser()

        ' ----------------------------------------------
        ' Configuration ToolTip
        '----------------------------------------------
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        ' ----------------------------------------------
        ' Initialisation des variables de fonctionnement
        ' ----------------------------------------------
        _ModeSaisie = eModeSaisie.Inactive

        '----------------------------------------------------
        ' Variables propres a la base
        '----------------------------------------------------
        _App_OpportProd = New claAppOpportProd(g_WinUser.ID_Env, g_WinUser.ID_User)

        ' Créer dataset standard (aucun enregistrement : new_)
        ds_DetailOpportProd = New dsOpportProd0
        ds_DetailOpportProd.crmd_opport_prod.IdentifyColumns()

        ' ----------------------------------------------
        ' Localisation du formulaire
        ' ----------------------------------------------
        Formulaire_Localiser()

        ' ----------------------------------------------
        '   Used for Combobox population
        ' ----------------------------------------------
        Formulaire_Charger_ComboBox()

        ' ----------------------------------------------
        ' Plug Champs
        ' ----------------------------------------------
        Formulaire_Plug_Champs()

    End Sub

    ''' <summary>
    ''' Returns False when the dialog must not be shown: empty lookup tables, or row not found.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean

        ' Without this reset, a save from an earlier session would turn the next result into OK.
        _SaisieEnregistree = False
        _Btn_OK_clic = False
        _Btn_Escape_clic = False

        If p_Mode = eModeSaisie.Creation Then
            Return Opport_Prod_Saisie_Initialiser()
        Else
            Return Opport_Prod_Saisie_Charger()
        End If

    End Function

    Private Sub Formulaire_Localiser()

        ' ----------------------------------------------
        ' Localisation du formulaire
        ' ----------------------------------------------
        cbo_Produit_serv.LabelText = g_Local.GetText("_#0451", "Produit ou Service")
        cbo_Niv_interet.LabelText = g_Local.GetText("_#0152", "Niveau d'intérêt")
        txt_Memo_Prod.LabelText = g_Local.GetText("_#0445", "Mémo")
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")

    End Sub

    Private Sub Formulaire_Plug_Champs()

        ' ----------------------------------------------
        ' Plug Champs
        ' ----------------------------------------------
        cbo_Produit_serv.BindData(ds_DetailOpportProd, "crmd_opport_prod.id_produit_serv")
        cbo_Niv_interet.BindData(ds_DetailOpportProd, "crmd_opport_prod.id_niv_interet")
        txt_Memo_Prod.BindData(ds_DetailOpportProd, "crmd_opport_prod.memo_prod")

    End Sub

    Private Sub Formulaire_Charger_ComboBox()

        ' ----------------------------------------------
        '   Used for Combobox population
        ' ----------------------------------------------
        With cbo_Produit_serv
            .DataSource = g_AppCache.ds_ProduitServ.crmp_produit_serv
            .DisplayMember = "lib_produit_serv"
            .ValueMember = "id_produit_serv"
        End With

        With cbo_Niv_interet
            .DataSource = g_AppCache.ds_NivInteret.crmp_niv_interet
            .DisplayMember = "lib_niv_interet"
            .ValueMember = "id_niv_interet"
        End With

    End Sub

#Region "Gestion de la saisie des produits et services d'une opportunité"

    ' ----------------------------------------------
    ' SP : Initialisation Saisie
    ' ----------------------------------------------
    '   Name:           Opport_Prod_Saisie_Initialiser
    '   Object:         Réinitialise la saisie de Produits
    '   Parameters:     none
    '   Returns:        TRUE if OK
    '   Remarques:      Si ne peut initialiser la saisie, rendre FALSE
    ' ----------------------------------------------
    Private Function Opport_Prod_Saisie_Initialiser() As Boolean

        Dim Msg As String
        Dim MsgTitle As String

        ' ----------------------------------------------
        ' Valider les prérequis à l'initialisation
        ' ----------------------------------------------
        ' Check : au moins 1 élément dans :
        '   crmp_produit_serv
        '   crmp_niv_interet
        ' ----------------------------------------------
        If g_AppCache.ds_ProduitServ.crmp_produit_serv.Rows.Count = 0 Then
            MsgTitle = g_Local.GetText("_#0198", "Création d'un Produit ou service")
            Msg = g_Local.GetText("_#0058", "Création impossible") & " : " & g_Local.GetText("_#0199", "La table des produits et services est vide")
            MsgBox(Msg, MsgBoxStyle.Critical, MsgTitle)
            Return False

        End If

        If g_AppCache.ds_NivInteret.crmp_niv_interet.Rows.Count = 0 Then
            MsgTitle = g_Local.GetText("_#0198", "Création d'un Produit ou service")
            Msg = g_Local.GetText("_#0058", "Création impossible") & " : " & g_Local.GetText("_#0200", "La table des niveaux d'interet est vide")
            MsgBox(Msg, MsgBoxStyle.Critical, MsgTitle)
            Return False

        End If

        ' ----------------------------------------------
        ' Créer nouvelle ligne de produit
        ' Lier dataset vierge au formulaire (cbo + ds)
        ' ----------------------------------------------
        _FormulaireCharge = False

        ' Create new row in empty table
        _App_OpportProd.New_Detail_opport_prod(ds_DetailOpportProd, _Id_Opport)
        ' Assumes the table was empty before, so the new row is the only one, at index 0.
        row_DetailOpportProd = CType(ds_DetailOpportProd.crmd_opport_prod.Rows(0), dsOpportProd0.crmd_opport_prodRow)
        ' The Byte conversion raises an exception when _Ordre is negative or above 255.
        row_DetailOpportProd.ordre_interet = CType(_Ordre, Byte)

        ' Select Position #1 active in combobox (not item#0)
        cbo_Produit_serv.SelectedIndex = 0

        ' Set default value for column id_produit_serv
        row_DetailOpportProd.id_produit_serv = cbo_Produit_serv.SelectedValueMember

        ' ----------------------------------------------
        ' Configure formulaire
        ' ----------------------------------------------
        _ModeSaisie = eModeSaisie.Creation
        ' The flag is set again before the position change below.
        _FormulaireCharge = True

        ' Set Current position to 1st record
        Me.BindingContext(ds_DetailOpportProd.crmd_opport_prod).Position = 0
        Me.Text = g_Local.GetText("_#0201", "Nouveau Produit ou service")
        Me.ActiveControl = cbo_Produit_serv

        Return True

    End Function

    ' ----------------------------------------------
    ' SP : Charger saisie
    ' ----------------------------------------------
    '   Name:           Opport_Prod_Saisie_Charger
    '   Object:         Récupérer les détails du Produit ou service
    '   Parameters:     none
    '   Returns:        TRUE if OK
    '   Remarques:      Si ne peut initialiser la saisie, le formulaire
    '                   doit être caché, et rendre FALSE
    ' ----------------------------------------------
    Private Function Opport_Prod_Saisie_Charger() As Boolean

        ' ----------------------------------------------
        ' Charger le dataset détail depuis la base
        ' Lier le dataset détail au formulaire( cbo + ds)
        ' ----------------------------------------------
        _FormulaireCharge = False

        ' Zero rows means the row id was not found. The dialog hides itself and the caller gets
        ' False.
        _App_OpportProd.Fill_Detail_opport_prod(ds_DetailOpportProd, _Id_Opport_prod)
        If ds_DetailOpportProd.crmd_opport_prod.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Opport Prod' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Return False

        End If
        row_DetailOpportProd = CType(ds_DetailOpportProd.crmd_opport_prod.Rows(0), dsOpportProd0.crmd_opport_prodRow)

        ' ----------------------------------------------
        ' Configurer le formulaire
        ' ----------------------------------------------
        _ModeSaisie = eModeSaisie.Modification
        ' AcceptChanges below marks the loaded row as original, so HasChanges at save time only
        ' sees the user's edits.
        _FormulaireCharge = True

        ' Reset modified/new/delete markers (rows are termed original)
        ds_DetailOpportProd.AcceptChanges()

        ' Actual Pos, for proper row relocation
        Me.BindingContext(ds_DetailOpportProd.crmd_opport_prod).Position = 0
        Me.Text = g_Local.GetText("_#0157", "Ligne de Produit") & " #" & row_DetailOpportProd.id_opport_prod

        Return True

    End Function

    ' ----------------------------------------------
    ' SP : Validation Saisie
    ' ----------------------------------------------
    '   Name:           Opport_prod_Saisie_Valider
    '   Object:         Vérification des données saisies dans le formulaire
    '   Parameters:     none
    '   Returns:        TRUE if OK
    ' ----------------------------------------------
    Private Function Opport_prod_Saisie_Valider() As Boolean

        ' Validation automatique des valeurs saisies
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then Return False

        Return True

    End Function

    ' ----------------------------------------------
    ' SP : Enregistrement Saisie
    ' ----------------------------------------------
    '   Name:           Opport_prod_Saisie_Enregistrer
    '   Object:         Enregistrer les modifications du formulaire
    '   Parameters:     p_Confirmer : demander confirmation avant enregistrement
    '   Returns:        TRUE if OK / FALSE + msg si erreur
    ' ----------------------------------------------
    Private Function Opport_prod_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        ' Validation runs before EndCurrentEdit, so rejected input never reaches the row.
        ' EndCurrentEdit then pushes the control values into the row before HasChanges and the
        ' save read it.
        Dim Msg As String
        Dim MsgTitle As String

        ' Validation Saisie
        If Not Opport_prod_Saisie_Valider() Then Return False

        ' Passage en revue des données du formulaire
        Me.BindingContext(ds_DetailOpportProd.crmd_opport_prod).EndCurrentEdit()

        ' ----------------------------------------------
        ' Enregistrement des données de la saisie
        '----------------------------------------------
        If _ModeSaisie = eModeSaisie.Creation Then

            ' A new row needs no HasChanges check: it is in the Added state, so it is always saved
            ' unless the user declines.
            If p_Confirmer Then
                MsgTitle = g_Local.GetText("_#0198", "Création d'un Produit ou service")
                Msg = g_Local.GetText("_#0203", "Voulez-vous enregistrer le nouveau produit ou service ?")

                If MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgTitle) = MsgBoxResult.No Then
                    ' Declining is not a failure: True lets the form close, with Cancel as the
                    ' result.
                    Opport_prod_Data_Annuler()
                    Return True

                End If

            End If

            Return Opport_prod_Data_Creer()

        Else

            ' Check changes then save
            If Not HasChanges(ds_DetailOpportProd) Then Return True

            ' Reached only when the row differs from what was loaded. An unchanged row returns
            ' True above without saving.
            If p_Confirmer Then
                MsgTitle = g_Local.GetText("_#0204", "Modification d'un produit ou service")
                Msg = g_Local.GetText("_#0205", "Voulez-vous enregistrer les modifications apportées à ce produit ou service ?")

                If MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgTitle) = MsgBoxResult.No Then
                    Opport_prod_Data_Annuler()
                    Return True

                End If

            End If

            Return Opport_prod_Data_Modifier()

        End If

    End Function

    ''' <summary>
    ''' Drops the pending control edit first, then rejects the dataset changes.
    ''' </summary>
    Private Sub Opport_prod_Saisie_Abandonner()

        ' ----------------------------------------------
        ' Arret de l'enregistrement des données du formulaire
        ' ----------------------------------------------
        Me.BindingContext(ds_DetailOpportProd.crmd_opport_prod).CancelCurrentEdit()
        Opport_prod_Data_Annuler()

    End Sub

    Private Function Opport_prod_Data_Creer() As Boolean

        Dim Msg As String
        Dim MsgTitle As String

        ' Create Detail
        _FormulaireCharge = False
        ' On failure the row keeps its changes and False keeps the form open for a retry.
        If _App_OpportProd.Add_Detail_opport_prod(ds_DetailOpportProd) Then

            ' Accept Changes (Cancel 'New')
            ds_DetailOpportProd.AcceptChanges()
            ' Gives the OK result in OnClosing.
            _SaisieEnregistree = True
            _FormulaireCharge = True

            Return True

        Else

            MsgTitle = g_Local.GetText("_#0198", "Création d'un Produit ou service")
            Msg = g_Local.GetText("_#0058", "Création impossible") & " : " & _App_OpportProd.ErrorMsg
            MsgBox(Msg, MsgBoxStyle.Critical, MsgTitle)

            _FormulaireCharge = True

            Return False

        End If

    End Function

    Private Function Opport_prod_Data_Modifier() As Boolean

        Dim Msg As String
        Dim MsgTitle As String

        ' Update Detail
        _FormulaireCharge = False
        If _App_OpportProd.Update_Detail_opport_prod(ds_DetailOpportProd) Then

            ' Accept Changes
            ds_DetailOpportProd.AcceptChanges()
            _SaisieEnregistree = True
            _FormulaireCharge = True

            Return True

        Else

            MsgTitle = g_Local.GetText("_#0204", "Modification d'un produit ou service")
            Msg = g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_OpportProd.ErrorMsg
            MsgBox(Msg, MsgBoxStyle.Critical, MsgTitle)

            _FormulaireCharge = True

            Return False

        End If

    End Function

    Private Sub Opport_prod_Data_Annuler()

        ' Reject Changes
        _FormulaireCharge = False
        ' In creation this removes the Added row. In modification it restores the loaded values.
        ds_DetailOpportProd.RejectChanges()
        _FormulaireCharge = True

    End Sub

#End Region

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' OnClosing reads this flag to save without a confirmation prompt.
        _Btn_OK_clic = True
        Close()

    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click

        ' Same flag as Escape. The button's own Cancel result is replaced by Abort in OnClosing.
        _Btn_Escape_clic = True
        Close()

    End Sub

End Class
