' Provides a modal dialog that closes an opportunity by editing the state, closing date and
' closing reason of the first row of a dataset that the caller supplies. The caller must assign
' ds_cloture and then call Formulaire_Configurer, which binds the controls, presets a default
' state and date when none is set, and arranges the reason combo. Closing the window runs
' OnClosing. Escape or Annuler rejects the pending changes and returns Abort. Otherwise the input
' is validated, and then either only accepted in creation mode or sent through claAppOpport in the
' other modes.
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports CalreVo.Components.Collections
Imports CalreVo.Controls
Imports CalreVo.Kernel
Imports CalreVo.Kernel.Message
Imports CalreVo.Kernel.DatasetTools
Public Class frmDialogOpportCloture
    '===================================================================================================================================
    'Paramètres généraux du formulaire
    '===================================================================================================================================
    Public ds_cloture As dsOpport0
    Private _oBag As claBag
    Private _App_Opport As claAppOpport
    ''' <summary>
    ''' Lists the selectable states and is built once in the constructor, keyed by a Byte id.
    ''' </summary>
    Private dt_EtatOpport As DataTable
    'Ligne courante
    Private row_Cloture As dsOpport0.crmd_opport_infoRow

    ''' <summary>
    ''' Runs only once ds_cloture is assigned, because BindData needs the dataset to exist.
    ''' </summary>
    Private Sub Formulaire_Plug_Champs()
        'Données
        Me.cbo_Etat_opport.BindData(Me.ds_cloture, "crmd_opport_info.id_etat_opport")
        Me.dat_date_cloture.BindData(Me.ds_cloture, "crmd_opport_info.date_cloture")
        Me.cbo_Motif_cloture.BindData(Me.ds_cloture, "crmd_opport_info.id_motif_cloture")
    End Sub

    Private Sub Formulaire_Init_DataTables()
        Me.dt_EtatOpport = New DataTable
        With dt_EtatOpport
            .Columns.Add("id", System.Type.GetType("System.Byte"))
            .Columns.Add("libelle", System.Type.GetType("System.String"))
        End With
    End Sub

    Private Sub Formulaire_Charger_DataTables()
        Dim oRowCombo As DataRow
        Dim L_Index As Integer

        With Me.dt_EtatOpport
            'Etat opportunité
            'Ajout de la chaine vide en 1er
            oRowCombo = .NewRow
            oRowCombo.Item("id") = 0
            oRowCombo.Item("libelle") = g_AppCache.LibFix_EtatOpport(0)
            .Rows.Add(oRowCombo)
            'Ajout des étapes non gagnantes et abandonnées
            For L_Index = 3 To g_AppCache.LibFix_EtatOpport.GetUpperBound(0)
                oRowCombo = .NewRow
                oRowCombo.Item("id") = L_Index
                oRowCombo.Item("libelle") = g_AppCache.LibFix_EtatOpport(L_Index)
                .Rows.Add(oRowCombo)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Runs in the constructor, before Formulaire_Plug_Champs binds the values, so the bound ids
    ''' land on combos that already have their items.
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()
        With Me.cbo_Etat_opport
            .DataSource = Me.dt_EtatOpport
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With

        With Me.cbo_Motif_cloture
            .DataSource = g_AppCache.ds_MotifCloture.crmp_motif_cloture
            .DisplayMember = "lib_motif_cloture"
            .ValueMember = "id_motif_cloture"
        End With

    End Sub

    Private Sub Formulaire_Agencer()
        ' Enables the reason only when a state is chosen; state 0 resets the reason combo to its
        ' first item and writes 0 to the row, so Opport_Saisie_Valider will not demand a reason.
        Me.cbo_Motif_cloture.Enabled = (row_Cloture.id_etat_opport > 0)
        If row_Cloture.id_etat_opport = 0 Then
            Me.cbo_Motif_cloture.SelectedIndex = 0
            Me.row_Cloture.id_motif_cloture = 0
        End If
    End Sub

    Private Function Opport_Saisie_Charger() As Boolean
        ' Accepting first makes the row as received the baseline for HasChanges and RejectChanges,
        ' so the defaults set below count as pending changes.
        Me.ds_cloture.AcceptChanges()
        'Préconfiguration
        If Me.row_Cloture.id_etat_opport = 0 Then
            ' With no state set, the default is state 5, today's date and no reason; since the
            ' state is then non-zero, validation will require a reason before the save succeeds.
            Me.row_Cloture.id_etat_opport = 5
            Me.row_Cloture.date_cloture = Today
            Me.row_Cloture.id_motif_cloture = 0
        End If
        Me._FormulaireCharge = True
        ' Puts the binding on the first row so the controls show row_Cloture.
        Me.BindingContext(Me.ds_cloture.crmd_opport_info).Position = 0
        Formulaire_Agencer()
        Me.ActiveControl = Me.cbo_Etat_opport
        Return True
    End Function
    '===================================================================================================================================
    'Validation globale de la saisie
    '===================================================================================================================================
    Private Function Opport_Saisie_Valider() As Boolean
        'Validation de la saisie VSTextBox
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then Return False
        ' A reason is required whenever a state is chosen; with state 0 the reason is forced to 0
        ' instead, so a blank state passes this check.
        If Me.row_Cloture.id_etat_opport = 0 Then
            Me.row_Cloture.id_motif_cloture = 0
        Else
            If Me.row_Cloture.id_motif_cloture = 0 Then
                MsgBox(g_Local.GetText("_#0726", "Le motif de clôture est obligatoire."), vbOKOnly + vbExclamation, g_Local.GetText("_#0089", "Cloture d'une opportunité"))
                Return False
            End If
        End If
        Return True
    End Function

    '===================================================================================================================================
    'Validation globale de la saisie
    '===================================================================================================================================
    Private Function Opport_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        'Pas de sauvegarde des données
        If Me._ModeSaisie = eModeSaisie.Abandon Or Me._ModeSaisie = eModeSaisie.Inactive Then Return True
        ' Abandon and Inactive modes have already returned True without saving; a False here makes
        ' OnClosing cancel the close.
        If Not Opport_Saisie_Valider() Then Return False

        ' Commits pending control values into the row so that HasChanges and the update see them.
        Me.BindingContext(Me.ds_cloture.crmd_opport_info).EndCurrentEdit()
        ' Creation mode writes nothing here: Opport_Data_Creer only accepts the changes and marks
        ' the entry as saved.
        If Me._ModeSaisie = eModeSaisie.Creation Then
            Return Opport_Data_Creer()
        Else
            'Existe t-il des changements?
            If Not DatasetTools.HasChanges(ds_cloture) Then
                'Non
                Return True
            Else
                'Oui, confirmation de modif
                Dim L_Text As String
                ' p_Confirmer is True when the close did not come from OK, so the user is asked;
                ' answering No rejects the changes but still lets the close go on, and the result
                ' is Abort because nothing was saved.
                If p_Confirmer Then
                    L_Text = g_Local.GetText("_#0110", "Voulez-vous enregistrer les modifications apportées à cette opportunité ?")
                    If MsgBox(L_Text, MsgBoxStyle.Question + vbYesNo, g_Local.GetText("_#0089", "Cloture d'une opportunité")) = vbNo Then
                        'Rejet des changements
                        Opport_Data_Annuler()
                        Return True
                    End If
                End If
                Return Opport_Data_Modifier()
            End If
        End If
    End Function

    '===================================================================================================================================
    'Abandon de la saisie
    '===================================================================================================================================
    Private Sub Opport_Saisie_Abandonner()
        ' Cancels the binding's uncommitted edit before rejecting the dataset changes, so neither
        ' uncommitted control values nor committed row edits remain.
        Me.BindingContext(Me.ds_cloture.crmd_opport_info).CancelCurrentEdit()
        Opport_Data_Annuler()
    End Sub

    '===================================================================================================================================
    'Traitement des données
    '===================================================================================================================================
    Private Function Opport_Data_Creer() As Boolean
        Me.ds_cloture.AcceptChanges()
        Me._SaisieEnregistree = True
        Return True
    End Function

    Private Function Opport_Data_Modifier() As Boolean
        Dim L_Text As String
        Dim L_Titre As String
        'Désactiver le binding
        Me._FormulaireCharge = False
        ' On success the changes are accepted so the dataset matches what was stored; on failure
        ' the message from claAppOpport is shown and False keeps the dialog open.
        If Me._App_Opport.Update_Cloture_Opport(Me.ds_cloture) Then
            Me.ds_cloture.AcceptChanges()
            Me._SaisieEnregistree = True
            Me._FormulaireCharge = True
            Return True
        Else
            L_Titre = g_Local.GetText("_#0112", "Modification d'une opportunité")
            L_Text = g_Local.GetText("_#0059", "Modification impossible") & " : " & Me._App_Opport.ErrorMsg
            MsgBox(L_Text, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, L_Titre)
            Me._FormulaireCharge = True
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rejects every pending change in ds_cloture, including the defaults set at load, with
    ''' _FormulaireCharge lowered meanwhile.
    ''' </summary>
    Private Sub Opport_Data_Annuler()
        Me._FormulaireCharge = False
        Me.ds_cloture.RejectChanges()
        Me._FormulaireCharge = True
    End Sub


    ''' <summary>
    ''' Builds the state list, localizes the labels and fills the combos; binding waits for
    ''' Formulaire_Configurer.
    ''' </summary>
    Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialiser()
    End Sub
    '===================================================================================================================================
    ' PARAMETRES GENERAUX
    '===================================================================================================================================
    'Déclarations de variables
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Set only after a successful accept or update; OnClosing turns it into OK or Abort.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' This flag and _Btn_Escape_clic record how the close started; OnClosing reads them to choose
    ''' between abandoning and saving, and whether to ask for confirmation.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

    Private _ToolTip As ToolTip = New ToolTip
    Private _oVSCtlManager As VSCtlManager = New VSCtlManager

#Region " Gestion des Evènements   -   FORMULAIRE "


    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Escape is handled like Annuler: it sets the abandon flag before closing.
        If e.KeyCode = Keys.Escape Then
            Me._Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        'Touche ESCAPE : risque de détruire la saisie volontairement
        If Me._Btn_Escape_clic Then
            Opport_Saisie_Abandonner()
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        Else
            'Validation et/ou grille pas à jour
            If Not Opport_Saisie_Enregistrer(Not Me._Btn_OK_clic) Then
                ' Clearing the OK flag means a later close from the window asks for confirmation,
                ' and cancelling keeps the form open for correction.
                Me._Btn_OK_clic = False
                e.Cancel = True
            Else
                ' Abort here means the close was accepted without saving, for example in Inactive
                ' mode or with no changes.
                Me.DialogResult = IIf(Me._SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Abort)
            End If
        End If
    End Sub

#End Region

#Region " Gestion des fonctions   -  FORMULAIRE "

    Private Sub Formulaire_Initialiser()
        'Instanciation des variables
        Me._ToolTip.AutomaticDelay = 300
        Me._ToolTip.ShowAlways = True
        Me._ModeSaisie = eModeSaisie.Inactive
        Formulaire_Init_DataTables()
        Formulaire_Charger_DataTables()
        Formulaire_Localiser()
        Formulaire_Charger_ComboBox()
    End Sub

    ''' <summary>
    ''' Public entry point, called once ds_cloture is set: it stores the bag and mode, resets the
    ''' saved flag, creates the claAppOpport used for updates, binds and preloads; it returns
    ''' Opport_Saisie_Charger, which always yields True.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag, ByVal p_Mode As eModeSaisie) As Boolean

        Me._oBag = p_Bag
        Me._ModeSaisie = p_Mode
        Me._SaisieEnregistree = False
        Me._App_Opport = New claAppOpport(Me._oBag)
        Me.row_Cloture = Me.ds_cloture.crmd_opport_info.Rows(0)

        Formulaire_Plug_Champs()
        Return Opport_Saisie_Charger
    End Function

    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0441", "Cloturer une opportunité")
        Me.cbo_Etat_opport.LabelText = g_Local.GetText("_#0132", "Etat")
        Me.dat_date_cloture.LabelText = g_Local.GetText("_#0442", "Date de cloture")
        Me.cbo_Motif_cloture.LabelText = g_Local.GetText("_#0443", "Motif cloture")
        Me.btn_OK.Text = g_Local.GetText("_#0368", "OK")
        Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
    End Sub

#End Region

#Region " Gestion des Evènements   -   OPPORTUNITES "


    ''' <summary>
    ''' Re-applies the reason rules once the state combo's value is validated, so picking the blank
    ''' state clears and disables the reason.
    ''' </summary>
    Private Sub cbo_Etat_opport_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Etat_opport.Validated
        Formulaire_Agencer()
    End Sub

#End Region

#Region " Gestion des Evènements   -   BOUTONS "

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me._Btn_OK_clic = True
        Me.Close()
    End Sub
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Shares the Escape flag, so Annuler takes the abandon branch of OnClosing.
        Me._Btn_Escape_clic = True
        Me.Close()
    End Sub

#End Region

End Class
