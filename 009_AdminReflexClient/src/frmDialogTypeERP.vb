''' <summary>
''' Modal dialog that asks the user to choose an ERP from a combo box and hands back its identifier.
''' The constructor localises the texts and fills and binds the combo. Valider, Annuler and Escape
''' all end in Close. OnClosing then stores the selection in NomERP and returns OK only when Valider
''' was clicked; every other way of closing returns Abort. Callers should read NomERP only after an
''' OK result.
''' </summary>
Public Class frmDialogTypeERP

    Private _NomERP As String = ""
    Private dt_ERP As DataTable
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Set only by the OK button; OnClosing reads it to choose between OK and Abort.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    Private _ToolTip As New ToolTip()
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager()

    Public Sub New()
        'Appel requis par le concepteur
        InitializeComponent()
        'Initialisation formulaire
        Formulaire_Initialiser()
    End Sub

    Public ReadOnly Property NomERP() As String
        Get
            Return _NomERP
        End Get
    End Property

    ''' <summary>
    ''' Escape leaves _Btn_OK_clic False, so OnClosing reports Abort just as Annuler does.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then ' ESC Annule et quitte
            _Btn_Escape_clic = True
            Close()
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' NomERP is assigned only on this branch, so it stays "" unless the dialog was closed
        ' through Valider.
        If _Btn_OK_clic Then
            _NomERP = cbo_ERP.SelectedValueMember
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' Also covers closing from the window's own close box, since neither button flag is
            ' involved.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub

    Private Sub Formulaire_Initialiser()
        '-------------------------
        ' Initialisation variables
        '-------------------------
        _ToolTip.AutomaticDelay = 300 ' délai avant apparition du ToolTip
        _ToolTip.ShowAlways = True
        '-------------------------
        ' Initialisation contrôles
        '-------------------------
        Formulaire_Localiser()
        Init_Combobox_ERP()
    End Sub

    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#0223", "Déclaration d'une base ERP") ' Déclaration d'une base ERP
        lbl_Commentaire.Text = g_Local.GetText("_#0224", "Cette base sera exclusivement liée à un ERP.") ' Cette base sera exclusivement liée à un ERP.
        cbo_ERP.LabelText = g_Local.GetText("_#0127", "Nom de l'ERP") ' Nom de l'ERP
        btn_OK.Text = g_Local.GetText("_#0123", "Valider") ' Valider
        btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler") ' Annuler
    End Sub


    ''' <summary>
    ''' Rebuilds dt_ERP on each call and rebinds the combo. The table holds a single row (id
    ''' "prosper", label "Prosper"), so SelectedIndex 0 always exists here.
    ''' </summary>
    Public Sub Init_Combobox_ERP()

        Dim dr As DataRow

        dt_ERP = New DataTable

        With dt_ERP
            '-----------------------
            ' Ajout des colonnes
            '-----------------------
            .Columns.Add("id", GetType(System.String))
            .Columns.Add("libelle", GetType(System.String))
            '-----------------------
            ' Ajout des lignes
            '-----------------------

            dr = .NewRow()
            dr.Item("id") = "prosper"
            dr.Item("libelle") = "Prosper"
            .Rows.Add(dr)

        End With

        '--------------------------
        ' Initialisation du combo
        '--------------------------
        With cbo_ERP
            .DataSource = dt_ERP
            .DisplayMember = "libelle"
            ' The combo shows the libelle column and takes its value from the id column.
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' The flag must be set before Close, because OnClosing runs during Close and reads it.
        _Btn_OK_clic = True
        Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Close()
    End Sub

End Class
