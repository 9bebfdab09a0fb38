' Shows one synchronisation session record in a form whose labels are localised and whose fields
' are bound to a dsSession1 dataset. The constructor sets up the tooltip and labels, creates the
' dataset and binds each control to a crmx_session column. The caller then fills ds_DetailSession
' and calls Formulaire_Configurer, which loads the first row, positions the binding on it and
' titles the window. Escape or the OK button closes the form and records which one was used.
Option Strict On
Option Explicit On 
Option Compare Binary 

Imports ReflexClient.StorageArea
Imports CalreVo.Controls

Public Class frmDialogSession
    ''' <summary>
    ''' Public so the caller can fill it; the bindings point at the instance created during
    ''' initialisation, so it must be filled in place, not replaced.
    ''' </summary>
    Public ds_DetailSession As dsSession1
    Private row_DetailSession As dsSession1.crmx_sessionRow
    ''' <summary>
    ''' Set to False and then True while a record loads; also holds the entry mode and whether input
    ''' was saved.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ModeSaisie As eModeSaisie
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Record whether the form was closed with OK or with Escape.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    Private _ToolTip As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip
    Private _oVSCtlManager As New VSCtlManager()

    Public Sub New()

        ' Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialiser()

    End Sub

#Region "Gestion de la morphologie du formulaire"

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If (e.KeyCode = Keys.Escape) Then
            _Btn_Escape_clic = True
            Me.Close()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The dataset must exist before the controls are bound to it, so it is created first.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        Formulaire_Localiser()

#Region " Binder les champs du formulaire avec les DS "

        ds_DetailSession = New dsSession1()

        Formulaire_Plug_Champs()

#End Region

    End Sub

    Private Sub Formulaire_Localiser()

        ' Each label takes its text from g_Local by key, with the French wording passed alongside.
        Me.txt_Id_base.LabelText = g_Local.GetText("_#0041", "Id Base")
        Me.txt_nom_machine.LabelText = g_Local.GetText("_#0116", "Nom de la machine")
        Me.txt_Nom_base.LabelText = g_Local.GetText("_#0118", "Nom de la base")
        Me.txt_type_session.LabelText = g_Local.GetText("_#0132", "Type de la session")
        Me.txt_Message.LabelText = g_Local.GetText("_#0051", "Message")
        Me.txt_nb_erreurs.LabelText = g_Local.GetText("_#0133", "Nombre d'erreurs")
        Me.txt_message_erreur.LabelText = g_Local.GetText("_#0134", "Message d'erreur")
        Me.txt_nb_modifs_out.LabelText = g_Local.GetText("_#0135", "Client --> Serveur")
        Me.txt_nb_modifs_in.LabelText = g_Local.GetText("_#0136", "Serveur --> Client")
        Me.dat_date_debut.LabelText = g_Local.GetText("_#0137", "Date début session")
        Me.dat_date_fin.LabelText = g_Local.GetText("_#0138", "Date fin session")
        Me.txt_duree.LabelText = g_Local.GetText("_#0057", "Durée")
        Me.chk_session_terminee.LabelText = g_Local.GetText("_#0139", "Session terminée")
        Me.btn_OK.Text = g_Local.GetText("_#0145", "Fermer")

    End Sub

    ''' <summary>
    ''' Creation mode returns False without loading anything; any other mode loads the record and
    ''' returns the loader's result, which is True when it finishes.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean

        _SaisieEnregistree = False

        If p_Mode <> eModeSaisie.Creation Then
            If Session_Saisie_Charger() = False Then
                Return False
            End If
            Return True
        End If

        Return False

    End Function

    Private Sub Formulaire_Plug_Champs()

        ' Each path "crmx_session.column" ties a control to one column of the session table.
        Me.txt_Id_base.BindData(ds_DetailSession, "crmx_session.id_base")
        Me.txt_nom_machine.BindData(ds_DetailSession, "crmx_session.nom_machine")
        Me.txt_Nom_base.BindData(ds_DetailSession, "crmx_session.nom_base")
        Me.txt_type_session.BindData(ds_DetailSession, "crmx_session.lib_type_session")
        Me.txt_Message.BindData(ds_DetailSession, "crmx_session.message")
        Me.txt_nb_erreurs.BindData(ds_DetailSession, "crmx_session.nb_erreurs")
        Me.txt_nb_modifs_in.BindData(ds_DetailSession, "crmx_session.nb_modifs_in")
        Me.txt_nb_modifs_out.BindData(ds_DetailSession, "crmx_session.nb_modifs_out")
        Me.dat_date_debut.BindData(ds_DetailSession, "crmx_session.date_debut")
        Me.dat_date_fin.BindData(ds_DetailSession, "crmx_session.date_fin")
        Me.txt_duree.BindData(ds_DetailSession, "crmx_session.duree")
        Me.chk_session_terminee.BindData(ds_DetailSession, "crmx_session.session_terminee")
        Me.txt_message_erreur.BindData(ds_DetailSession, "crmx_session.message_erreur")

    End Sub

    Private Function Session_Saisie_Charger() As Boolean

        _FormulaireCharge = False

        ' Needs at least one row in crmx_session before the call, since Rows(0) is read directly.
        row_DetailSession = CType(ds_DetailSession.crmx_session.Rows(0), dsSession1.crmx_sessionRow)

        _ModeSaisie = eModeSaisie.Modification

        _FormulaireCharge = True

        ' Marks the loaded data as unchanged, so later changes are measured from what was loaded.
        ds_DetailSession.AcceptChanges()
        ' Puts the bound controls on row 0, the same row held in row_DetailSession.
        BindingContext(ds_DetailSession.crmx_session).Position = 0

        ' For example, with id_session 42 and the key resolving to "Session", the title reads
        ' "Session #42".
        Me.Text = g_Local.GetText("_#0088", "Session") & " #" & row_DetailSession.id_session

        Return True

    End Function

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

End Class
