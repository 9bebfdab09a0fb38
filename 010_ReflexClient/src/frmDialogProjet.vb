' Modal dialog that creates a project or edits an existing one through a single bound text box for
' its name. A caller calls Formulaire_Configurer with a bag and a mode, shows the form, then reads
' DialogResult and _Id_Projet. The claAppProjet layer fills, adds or updates the typed dataset,
' and the form binds its first row. All saving, confirming and abandoning happens in OnClosing,
' steered by flags that the OK, Annuler and Escape handlers set just before closing.
Imports CalreVo.Kernel
Imports CalreVo.Controls

Public Class frmDialogProjet

    '-----------------------------------------------------------------------------------
    ' Déclaration des variables
    '-----------------------------------------------------------------------------------

    ' Variable public pour stocker le retour de formulaire
    Public _Id_Projet As Integer = 0

    ' Variables privées
    Private _oBag As StorageArea.claBag

    Private ds_DetailProjet As StorageArea.dsProjet0
    Private row_DetailProjet As StorageArea.dsProjet0.crmd_projetRow

    Private _App_Projet As AppLayer.claAppProjet

    ''' <summary>
    ''' Lowered around each dataset fill, save and rollback in this form and raised again
    ''' afterwards.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ModeSaisie As eModeSaisie
    Private _SaisieEnregistree As Boolean = False
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    Private _ToolTip As New ToolTip
    Private _oVSCtlManager As New VSCtlManager


    '-----------------------------------------------------------------------------------
    ' Constructeur
    '-----------------------------------------------------------------------------------
    Public Sub New()

        InitializeComponent()

        ' Runs once per instance and does the setup that does not depend on the bag.
        ' Formulaire_Configurer resets the per-session flags, so the same instance can be
        ' configured again.
        Formulaire_Initialiser()

    End Sub


    '-----------------------------------------------------------------------------------
    ' Form Event
    '-----------------------------------------------------------------------------------
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)


        ' Escape takes the same route as Annuler. OnClosing then discards edits in either mode
        ' without asking anything.
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
            Return
        End If

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Both Escape and Annuler set this flag. It is cleared each time the dialog is
        ' configured, so it only applies to the current session.
        If _Btn_Escape_clic = True Then
            Projet_Saisie_Abandonner()
            Me.DialogResult = DialogResult.Abort
            Return
        End If

        ' Closing by any other route than OK, such as the title-bar close box, throws away a new
        ' project silently. In modification mode it falls through to the save, with confirmation.
        If _Btn_OK_clic = False Then
            If _ModeSaisie = eModeSaisie.Creation Then
                Projet_Saisie_Abandonner()
                Me.DialogResult = DialogResult.Abort
                Return
            End If
        End If

        ' The save asks for confirmation only when OK was not clicked. If it fails or validation
        ' rejects the input, the close is cancelled and the OK flag is cleared, so the next close
        ' attempt is treated as a non-OK close. DialogResult is OK only when data was actually
        ' written. Declining the prompt, or having no changes, gives Cancel.
        If Projet_Saisie_Enregistrer(_Btn_OK_clic = False) Then
            Me.DialogResult = IIf(_SaisieEnregistree = True, DialogResult.OK, DialogResult.Cancel)
        Else
            _Btn_OK_clic = False
            e.Cancel = True
        End If

    End Sub

    '-----------------------------------------------------------------------------------
    ' Fonctions et procédures du Formulaire
    '-----------------------------------------------------------------------------------
    Private Sub Formulaire_Initialiser()

        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        _ModeSaisie = eModeSaisie.Inactive

        ds_DetailProjet = New StorageArea.dsProjet0
        ds_DetailProjet.crmd_projet.IdentifyColumns()

        Formulaire_Localiser()
        Formulaire_Charger_ComboBox()
        Formulaire_Plug_Champs()

    End Sub

    ''' <summary>
    ''' Returns False only when modification mode finds no row for _Id_Projet. In that case the
    ''' caller should not show the dialog.
    ''' </summary>
    Public Function Formulaire_Configurer( _
        ByVal p_oBag As StorageArea.claBag, _
        ByVal p_Mode As eModeSaisie _
        ) As Boolean

        _oBag = p_oBag
        _SaisieEnregistree = False
        _Btn_OK_clic = False
        _Btn_Escape_clic = False

        _App_Projet = New AppLayer.claAppProjet(_oBag)

        If p_Mode = eModeSaisie.Creation Then
            Formulaire_Configurer = Projet_Saisie_Initialiser()
        Else
            Formulaire_Configurer = Projet_Saisie_Charger()
        End If

    End Function

    Private Sub Formulaire_Localiser()
        txt_Lib_Projet.LabelText = g_Local.GetText("_#1366", "Nom du projet")
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

    Private Sub Formulaire_Plug_Champs()
        ' Ties the name text box to lib_projet of crmd_projet. Both setup paths set the binding
        ' position to 0, so the box always shows the first row.
        txt_Lib_Projet.BindData(ds_DetailProjet, "crmd_projet.lib_projet")
    End Sub

    Private Sub Formulaire_Charger_ComboBox()
    End Sub


    '-----------------------------------------------------------------------------------
    ' Gestion de la saisie Projet
    '-----------------------------------------------------------------------------------

    Private Function Projet_Saisie_Initialiser() As Boolean

        _FormulaireCharge = False
        _App_Projet.New_Detail_Projet(ds_DetailProjet)
        ' The row to edit is expected to be the first row of the table after New_Detail_Projet.
        row_DetailProjet = DirectCast(ds_DetailProjet.crmd_projet.Rows(0), StorageArea.dsProjet0.crmd_projetRow)

        _ModeSaisie = eModeSaisie.Creation
        _FormulaireCharge = True

        Me.BindingContext(ds_DetailProjet.crmd_projet).Position = 0

        Me.Text = g_Local.GetText("_#1367", "Nouveau Projet")

        Me.ActiveControl = txt_Lib_Projet

        Return True

    End Function

    Private Function Projet_Saisie_Charger() As Boolean

        _FormulaireCharge = False
        _App_Projet.Fill_Detail_Projet(ds_DetailProjet, _Id_Projet)

        ' An empty table after filling means the id was not found. The user is told, the form is
        ' hidden if it is visible, and configuration fails.
        If ds_DetailProjet.crmd_projet.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Projet' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then
                Me.Hide()
            End If
            Return False
        End If

        row_DetailProjet = DirectCast(ds_DetailProjet.crmd_projet.Rows(0), StorageArea.dsProjet0.crmd_projetRow)

        _ModeSaisie = eModeSaisie.Modification
        _FormulaireCharge = True
        ' Accepting the freshly loaded values makes HasChanges in Projet_Saisie_Enregistrer report
        ' only what the user typed afterwards.
        ds_DetailProjet.AcceptChanges()

        Me.BindingContext(ds_DetailProjet.crmd_projet).Position = 0

        ' With the default text and id_projet 42, the title becomes "Projet #42".
        Me.Text = g_Local.GetText("_#1368", "Projet") & " #" & row_DetailProjet.id_projet

        Return True

    End Function

    Private Function Projet_Saisie_Valider() As Boolean

        ' The check runs over the form's own control collection. A False result keeps the dialog
        ' open through OnClosing.
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then
            Return False
        End If

        Return True

    End Function

    Private Function Projet_Saisie_Enregistrer( _
        ByVal p_Confirmer As Boolean) As Boolean

        ' Validation runs before anything else, so an invalid entry never reaches the confirmation
        ' prompt or the application layer.
        If Not Projet_Saisie_Valider() Then
            Return False
        End If

        ' Valide les saisies en cours
        Me.BindingContext(ds_DetailProjet.crmd_projet).EndCurrentEdit()

        Dim sMsg, sTitre As String

        If _ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                ' Demande de confirmation de création
                sTitre = g_Local.GetText("_#1369", "Création d'un projet")
                sMsg = g_Local.GetText("_#1370", "Voulez-vous enregistrer le nouveau projet ?")
                ' Answering No reverts the dataset but returns True. The dialog then closes with
                ' Cancel instead of staying open.
                If MsgBox(sMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, sTitre) = MsgBoxResult.No Then
                    Projet_Data_Annuler()
                    Return True
                End If
            End If

            Return Projet_Data_Creer()

        Else

            ' Nothing changed in modification mode, so the dialog closes without a call to the
            ' application layer, and _SaisieEnregistree stays False.
            If Not DatasetTools.HasChanges(ds_DetailProjet) Then
                Return True
            End If

            If p_Confirmer Then
                ' Demande de confirmation de modification
                sTitre = g_Local.GetText("_#1371", "Modification d'un projet")
                sMsg = g_Local.GetText("_#1372", "Voulez-vous enregistrer les modifications apportées à ce projet ?")
                If MsgBox(sMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, sTitre) = MsgBoxResult.No Then
                    Projet_Data_Annuler()
                    Return True
                End If
            End If

            Return Projet_Data_Modifier()

        End If

    End Function

    Private Sub Projet_Saisie_Abandonner()
        ' The pending binding edit is cancelled before the dataset rollback, so a half-typed value
        ' is not committed into the row first.
        Me.BindingContext(ds_DetailProjet.crmd_projet).CancelCurrentEdit()
        Projet_Data_Annuler()
    End Sub

    Private Function Projet_Data_Creer() As Boolean

        Dim sMsg, sTitre As String
        Dim row_Projet As StorageArea.dsProjet0.crmd_projetRow

        _FormulaireCharge = False

        If _App_Projet.Add_Detail_Projet(ds_DetailProjet) Then
            ' After a successful add, the id of the first row is copied into _Id_Projet for the
            ' caller.
            ds_DetailProjet.AcceptChanges()
            row_Projet = DirectCast(ds_DetailProjet.crmd_projet.Rows(0), StorageArea.dsProjet0.crmd_projetRow)
            _Id_Projet = row_Projet.id_projet
            _SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            sTitre = g_Local.GetText("_#1369", "Création d'un projet")
            sMsg = g_Local.GetText("_#0058", "Création impossible") & " : " & _
                _App_Projet.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
        End If

        _FormulaireCharge = True

        Return False

    End Function

    Private Function Projet_Data_Modifier() As Boolean

        Dim sMsg, sTitre As String

        _FormulaireCharge = False
        ' Same pattern as creation: accept the changes and mark the entry as saved on success, or
        ' show the layer's error and return False so the form stays open.
        If _App_Projet.Update_Detail_Projet(ds_DetailProjet) Then
            ds_DetailProjet.AcceptChanges()
            _SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            sTitre = g_Local.GetText("_#1371", "Modification d'un projet")
            sMsg = g_Local.GetText("_#0059", "Modification impossible") & " : " & _
                _App_Projet.ErrorMsg
            MsgBox(sMsg, MsgBoxStyle.Critical, sTitre)
        End If

        _FormulaireCharge = True
        Return False

    End Function

    Private Sub Projet_Data_Annuler()
        ' Annule toutes les modifications apportées au dataset
        _FormulaireCharge = False
        ' Under standard ADO.NET behaviour, a row added in creation mode and never accepted is
        ' removed, and edited values in modification mode go back to those last accepted.
        ds_DetailProjet.RejectChanges()
        _FormulaireCharge = True
    End Sub


    '-----------------------------------------------------------------------------------
    ' Gestion des événements boutons
    '-----------------------------------------------------------------------------------

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' Marks the close as an explicit OK, so OnClosing saves without a confirmation prompt.
        _Btn_OK_clic = True
        Me.Close()

    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click

        _Btn_Escape_clic = True
        Me.Close()

    End Sub


End Class
