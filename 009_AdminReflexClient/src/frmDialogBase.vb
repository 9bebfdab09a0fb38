' Implements a dialog that loads one database record from a server object into a typed dataset,
' binds its fields to controls, and saves edits back when the dialog closes. The caller sets
' Id_base and App_Serveur, then calls Formulaire_Configurer to load the row. Every close, whether
' from OK, Cancel, Escape or the window box, goes through OnClosing. OnClosing either rolls the
' edits back or validates them, asks for confirmation and sends them to the server. Button flags
' and the saved flag, shared across these methods, decide the DialogResult.
Imports System.ComponentModel
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Public Class frmDialogBase

    ''' <summary>
    ''' Key of the record to load; set it before Formulaire_Configurer, which passes it to
    ''' Fill_Detail_Base.
    ''' </summary>
    Private _Id_base As Integer = 0

    ''' <summary>
    ''' Server object that fills and updates the dataset; it must be set before configuring, since
    ''' loading calls a method on it.
    ''' </summary>
    Private _App_Serveur As claAppServeur

    Private ds_DetailBase As StorageArea.dsBase0
    ''' <summary>
    ''' First row of crmx_base after loading; the save path reads both its original and current
    ''' values.
    ''' </summary>
    Private row_DetailBase As StorageArea.dsBase0.crmx_baseRow

    ''' <summary>
    ''' Cleared while the dataset is being filled, saved or rolled back, then set back to True.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ModeSaisie As eModeSaisie

    ''' <summary>
    ''' Set only after a successful server update; OnClosing maps it to OK, otherwise Cancel.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False

    ''' <summary>
    ''' These two flags record which button requested the close, so OnClosing can tell saving from
    ''' abandoning.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    Private _ToolTip As New ToolTip
    Private _oVSCtlManager As New VSCtlManager

#Region " WinForm Designer Methods "
    Public Sub New()
        'This object is required by the windows form designer
        InitializeComponent()

        'Add a call to the formular initialization
        Me.Formulaire_Initialiser()
    End Sub
#End Region

#Region " Interface Graphique "
    Public Property Id_base() As Integer
        Get
            Return Me._Id_base
        End Get
        Set(ByVal Value As Integer)
            Me._Id_base = Value
        End Set
    End Property

    Public Property App_Serveur() As claAppServeur
        Get
            Return Me._App_Serveur
        End Get
        Set(ByVal Value As claAppServeur)
            Me._App_Serveur = Value
        End Set
    End Property

    ''' <summary>
    ''' Escape follows the same abort path as the Cancel button.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me._Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' For example, the user edits a name in modification mode and closes with the window box:
    ''' neither flag is set, so saving runs with confirmation. Answering No rolls back and returns
    ''' True, and because nothing was saved the DialogResult is Cancel.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        If Me._Btn_Escape_clic Then
            '
            Me.Base_Saisie_Abandonner()
            Me.DialogResult = DialogResult.Abort
            '
        ElseIf Not Me._Btn_OK_clic AndAlso Me._ModeSaisie = eModeSaisie.Creation Then
            '
            Me.Base_Saisie_Abandonner()
            Me.DialogResult = DialogResult.Abort
            '
        Else
            ' Confirmation is asked only when OK was not clicked. On failure the close is
            ' cancelled and the OK flag is cleared, so the next close attempt is judged afresh.
            If Me.Base_Saisie_Enregistrer(Not Me._Btn_OK_clic) Then
                Me.DialogResult = IIf(Me._SaisieEnregistree, DialogResult.OK, DialogResult.Cancel)
            Else
                Me._Btn_OK_clic = False
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Labels are localized first, then the dataset is created, because Formulaire_Plug_Champs
    ''' binds the controls to it.
    ''' </summary>
    Private Sub Formulaire_Initialiser()
        '
        Me._ToolTip.AutomaticDelay = 300
        Me._ToolTip.ShowAlways = True
        '
        Me.Formulaire_Localiser()
        '
        Me.ds_DetailBase = New dsBase0
        '
        Me.Formulaire_Plug_Champs()
    End Sub

    Private Sub Formulaire_Localiser()
        '
        Me.txt_Nom_machine.LabelText = g_Local.GetText("_#0116", "Nom de la machine")
        Me.txt_Nom_proprietaire.LabelText = g_Local.GetText("_#0117", "Nom de l'utilisateur")
        Me.txt_Nom_base.LabelText = g_Local.GetText("_#0118", "Nom de la base")

        Me.chk_Actif.LabelText = g_Local.GetText("_#0119", "Base active")
        Me.chk_Sync_a_distance.LabelText = g_Local.GetText("_#0120", "Base autorisée à se synchroniser")

        Me.txt_Id_session_sync.LabelText = g_Local.GetText("_#0121", "Id dernière session")
        Me.dat_date_session_sync.LabelText = g_Local.GetText("_#0122", "Date dernière session")
        '
        Me.btn_OK.Text = g_Local.GetText("_#0123", "Valider")
        Me.btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")
        '
    End Sub

    ''' <summary>
    ''' Resets the saved flag for a new session. In creation mode the function reaches End Function
    ''' and returns False, the Boolean default; otherwise it returns the load result.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean
        Me._SaisieEnregistree = False
        If p_Mode = eModeSaisie.Creation Then
            '
        Else
            Return Me.Base_Saisie_Charger
        End If
    End Function

    Private Sub Formulaire_Plug_Champs()

        Me.txt_Nom_machine.BindData(Me.ds_DetailBase, "crmx_base.nom_machine")
        Me.txt_Nom_proprietaire.BindData(Me.ds_DetailBase, "crmx_base.nom_proprietaire")
        Me.txt_Nom_base.BindData(Me.ds_DetailBase, "crmx_base.nom_base")
        Me.txt_Id_session_sync.BindData(Me.ds_DetailBase, "crmx_base.id_session_sync")
        Me.dat_date_session_sync.BindData(Me.ds_DetailBase, "crmx_base.date_session_sync")
        Me.chk_Actif.BindData(Me.ds_DetailBase, "crmx_base.actif")
        Me.chk_Sync_a_distance.BindData(Me.ds_DetailBase, "crmx_base.sync_a_distance")

    End Sub

#End Region

#Region " Controleur "
    ''' <summary>
    ''' An empty result shows an error, hides the dialog if it is visible and returns False.
    ''' AcceptChanges makes the loaded values the baseline for HasChanges, RejectChanges and the
    ''' Original row version, and Position 0 shows that row.
    ''' </summary>
    Private Function Base_Saisie_Charger() As Boolean
        '
        Me._FormulaireCharge = False
        '
        Me._App_Serveur.Fill_Detail_Base(Me.ds_DetailBase, Me._Id_base)
        '
        If Me.ds_DetailBase.crmx_base.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Base' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then
                Me.Hide()
            End If
            Return False
        End If
        '
        Me.row_DetailBase = Me.ds_DetailBase.crmx_base.Rows(0)
        '
        Me._ModeSaisie = eModeSaisie.Modification
        '
        Me._FormulaireCharge = True
        '
        Me.ds_DetailBase.AcceptChanges()
        '
        Me.BindingContext(Me.ds_DetailBase.crmx_base).Position = 0
        '
        Me.chk_Actif.Enabled = Me.row_DetailBase.actif
        Me.chk_Sync_a_distance.Enabled = Me.row_DetailBase.actif
        '
        Me.Text = g_Local.GetText("_#0073", "Base") & " #" & Me.row_DetailBase.id_base
        '
        Return True
    End Function

    Private Function Base_Saisie_Valider() As Boolean
        '
        If Not Me._oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then
            Return False
        End If
        '
        Return True
    End Function

    ''' <summary>
    ''' Returns True when the dialog may close and False to keep it open. EndCurrentEdit pushes the
    ''' control values into the row before the change check.
    ''' </summary>
    Private Function Base_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        Dim l_Desactivation_Confirmee As Boolean = False
        Dim l_Modification_Confirmee As Boolean = False
        Dim l_Msg As String
        Dim l_msg_title As String

        If Not Me.Base_Saisie_Valider() Then
            Return False
        End If

        Me.BindingContext(Me.ds_DetailBase.crmx_base).EndCurrentEdit()

        If Me._ModeSaisie <> eModeSaisie.Creation Then

            '1) on vérifie qu'il y a VRAIMENT des modifications à enregistrer
            '   Si les données saisies sont identiques aux données d'origine, on arrête tout et on quitte

            If Not DatasetTools.HasChanges(Me.ds_DetailBase) Then
                ' With nothing changed the dialog closes without saving, so the DialogResult
                ' becomes Cancel.
                Return True
            End If

            If p_Confirmer Then

                l_msg_title = g_Local.GetText("_#0074", "Modification d'une base")
                l_Msg = g_Local.GetText("_#0075", "Voulez-vous enregistrer les modifications apportées à cette base ?")

                If MsgBox(l_Msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, l_msg_title) = MsgBoxResult.No Then
                    ' Declining discards the edits but still lets the dialog close.
                    Me.Base_Data_Annuler()
                    Return True
                End If

            End If

            ' A deactivation is detected when the original actif value was True and the checkbox
            ' is now cleared.
            If Me.row_DetailBase.HasVersion(DataRowVersion.Original) Then
                If CType(Me.row_DetailBase("actif", DataRowVersion.Original), Boolean) And Not Me.chk_Actif.Checked Then

                    '2) Avertissement et confirmation dans le cas où on désactive une base
                    '   car processus IRREVERSIBLE

                    l_msg_title = g_Local.GetText("_#0076", "Désactivation d'une base")
                    l_Msg = g_Local.GetText("_#0077", "Vous êtes sur le point de désactiver la base %1sur la machine %2.", "#" & CStr(Me._Id_base) & " '" & Me.row_DetailBase.nom_base & "'" & vbCrLf, "'" & Me.row_DetailBase.nom_machine & "'")
                    l_Msg &= vbCrLf & vbCrLf & g_Local.GetText("_#0078", "ATTENTION, cette désactivation est IRREVERSIBLE.")
                    l_Msg &= vbCrLf & vbCrLf & g_Local.GetText("_#0079", "Pour réactiver cette base, il faudra la reconstruire à partir du serveur.")
                    l_Msg &= vbCrLf & g_Local.GetText("_#0080", "Les éventuelles modifications apportées dans cette base qui n'ont%1pas été synchronisées avec le serveur seront définitivement%2perdues.", vbCrLf, vbCrLf)
                    l_Msg &= vbCrLf & vbCrLf & g_Local.GetText("_#0081", "Voulez-vous continuer et désactiver cette base ?")

                    If MsgBox(l_Msg, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, l_msg_title) = MsgBoxResult.No Then
                        ' Refusing restores the active state in both the row and the control, and
                        ' returning False keeps the dialog open.
                        Me.row_DetailBase.actif = True
                        Me.chk_Actif.Checked = True
                        Return False
                    Else
                        ' Deactivating also turns off remote sync in the control and the row, so
                        ' both are saved together.
                        Me.chk_Sync_a_distance.Checked = False
                        Me.row_DetailBase.sync_a_distance = False
                        l_Desactivation_Confirmee = True
                    End If
                End If
            End If

            ' The server update result is also this method's return value.
            l_Modification_Confirmee = Me.Base_Data_Modifier

            If l_Modification_Confirmee And l_Desactivation_Confirmee Then
                l_msg_title = g_Local.GetText("_#0076", "Désactivation d'une base")
                l_Msg = g_Local.GetText("_#0082", "La base %1 sur la machine %2 a été désactivée.", "#" & Me._Id_base, "'" & Me.row_DetailBase.nom_machine & "'")
                MsgBox(l_Msg, MsgBoxStyle.Information, l_msg_title)
            End If
        End If
        ' In creation mode this stays False, so closing is refused.
        Return l_Modification_Confirmee
    End Function

    ''' <summary>
    ''' Cancels any pending binding edit, then restores the row to its values at the last
    ''' AcceptChanges.
    ''' </summary>
    Private Sub Base_Saisie_Abandonner()
        Me.BindingContext(Me.ds_DetailBase.crmx_base).CancelCurrentEdit()
        Me.Base_Data_Annuler()
    End Sub
#End Region

#Region " DataSet des métiers "
    ''' <summary>
    ''' On success AcceptChanges moves the baseline, so a later close sees no changes. On failure
    ''' the server's ErrorMsg is shown and the edits stay in the dataset.
    ''' </summary>
    Private Function Base_Data_Modifier() As Boolean
        Dim l_Msg As String
        Dim l_msg_title As String
        '
        Me._FormulaireCharge = False
        '
        If Me._App_Serveur.Update_Detail_base(Me.ds_DetailBase) Then
            Me.ds_DetailBase.AcceptChanges()
            Me._SaisieEnregistree = True
            Me._FormulaireCharge = True
            Return True
        Else
            l_msg_title = g_Local.GetText("_#0074", "Modification d'une base")
            l_Msg = g_Local.GetText("_#0059", "Modification impossible") & " : " & Me._App_Serveur.ErrorMsg
            MsgBox(l_Msg, MsgBoxStyle.Critical, l_msg_title)
            Me._FormulaireCharge = True
            Return False
        End If
    End Function

    Private Sub Base_Data_Annuler()
        Me._FormulaireCharge = False
        Me.ds_DetailBase.RejectChanges()
        Me._FormulaireCharge = True
    End Sub
#End Region

#Region " BTN "
    ''' <summary>
    ''' Marks the close as a save request before OnClosing runs.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me._Btn_OK_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks the close as an abandon, the same as Escape.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me._Btn_Escape_clic = True
        Me.Close()
    End Sub
#End Region

End Class
