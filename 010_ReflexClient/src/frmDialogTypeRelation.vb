' A dialog for changing a company's relation type and, when that type needs one, its ERP company
' code. The caller binds the type list through TableTypeRelation, supplies App_Societe, then calls
' Formulaire_Configure with the company row; the ERP checks read that stored row. Each change of
' selected type goes through Formulaire_Controle_Affichage, which decides whether the code box can
' be edited and whether the code should be updated. Valider checks the code before hiding with OK;
' Annuler or Escape hides with Cancel, and the caller then reads the read-only results.
Imports CalreVo.Kernel
Imports CalreVo.Dialogic.Windows
Imports ReflexClient.StorageArea

Public Class frmDialogTypeRelation

#Region "MEMBRES"

    ''' <summary>
    ''' Holds -1 until Formulaire_Configure copies the row's type; Type_Relation_Final starts from
    ''' the same value and then follows the combo.
    ''' </summary>
    Private _intTypeRelationOrigine As Integer
    Private _intTypeRelationFinal As Integer
    Private _rowSociete As dsSociete0.crmd_societeRow
    Private _strCodeErp As String
    ''' <summary>
    ''' Tells the caller whether the ERP code should be written back. It is set by the display logic
    ''' and by validation when a blank code is accepted.
    ''' </summary>
    Private _blnMAJCodeERP As Boolean

    Private _claAppSociete As AppLayer.claAppSociete

#End Region

#Region "PUBLIQUE"

#Region "PROPRIÉTÉES"


    ''' <summary>
    ''' Only the setter does work. It binds the table by its id and libelle columns, then clears the
    ''' selection so that no type is preselected.
    ''' </summary>
    Public Property TableTypeRelation() As DataTable
        Get
            Return Nothing
        End Get
        Set(ByVal Value As DataTable)
            Me.cbo_Type_Relation.DataSource = Value
            Me.cbo_Type_Relation.ValueMember = "id"
            Me.cbo_Type_Relation.DisplayMember = "libelle"

            ' The SelectedIndexChanged handler returns early on -1, so clearing the selection
            ' leaves the chosen type unchanged.
            Me.cbo_Type_Relation.SelectedIndex = -1
        End Set
    End Property

    Public ReadOnly Property Type_Relation_Origine() As Integer
        Get
            Return _intTypeRelationOrigine
        End Get
    End Property

    Public ReadOnly Property Type_Relation_Final() As Integer
        Get
            Return _intTypeRelationFinal
        End Get
    End Property

    Public ReadOnly Property Code_ERP() As String
        Get
            Return _strCodeErp
        End Get
    End Property

    Public ReadOnly Property Mise_A_Jour_Code_ERP() As Boolean
        Get
            Return _blnMAJCodeERP
        End Get
    End Property

    Public Property App_Societe() As AppLayer.claAppSociete
        Set(ByVal Value As AppLayer.claAppSociete)
            _claAppSociete = Value
        End Set
        Get
            Return _claAppSociete
        End Get
    End Property

#End Region

#Region "CONSTRUCTEURS"

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Formulaire_Initialise()

    End Sub

#End Region

#Region "FONCTIONS"

    Private Sub Formulaire_Initialise()
        _rowSociete = Nothing

        _intTypeRelationOrigine = -1
        _intTypeRelationFinal = -1
        _strCodeErp = ""

        Me.cbo_Type_Relation.DataSource = Nothing

        _blnMAJCodeERP = False

        Formulaire_Localise()

    End Sub

    ''' <summary>
    ''' Hide rather than Close keeps the form alive, so the caller can still read its properties
    ''' after Cancel.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The row and code are stored before the selection is set, so display logic run by that change
    ''' sees the company and its current code.
    ''' </summary>
    Public Sub Formulaire_Configure(ByRef p_RowSociete As dsSociete0.crmd_societeRow)
        _rowSociete = p_RowSociete

        _intTypeRelationOrigine = p_RowSociete.id_type_relation
        _intTypeRelationFinal = _intTypeRelationOrigine
        _strCodeErp = p_RowSociete.cod_societe_erp

        Me.cbo_Type_Relation.SelectedValue = _intTypeRelationOrigine
        Me.txt_Code_ERP.BoxText = _strCodeErp

    End Sub

    Private Sub Formulaire_Localise()
        Me.btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
        Me.btn_Valider.Text = g_Local.GetText("_#1103", "Valider")

        Me.txt_Code_ERP.LabelText = g_Local.GetText("_#1141", "Code société ERP")
        Me.cbo_Type_Relation.LabelText = g_Local.GetText("_#1142", "Type de relation")
    End Sub

    ''' <summary>
    ''' There are three outcomes. With nothing selected, the box is locked. For a type needing a
    ''' code, with a user profile other than 0, the box is editable unless a non-empty code is
    ''' already synchronised, and the code is flagged for update. Any other case locks the box and
    ''' clears the update flag.
    ''' </summary>
    Private Sub Formulaire_Controle_Affichage()
        If Me.cbo_Type_Relation.SelectedIndex = -1 Then
            Me.txt_Code_ERP.ReadOnly = True
            _blnMAJCodeERP = False
        ElseIf g_AppProfil.TestRegistreCode_Erp(CInt(Me.cbo_Type_Relation.SelectedValueMember)) And
            Not (g_WinUser.Id_Profil = 0) Then
            ' AndAlso skips the synchronisation query when the code is blank, so an empty code is
            ' always editable here.
            If _strCodeErp.Trim.Length > 0 AndAlso Code_Erp_Synchoniser() = True Then
                Me.txt_Code_ERP.ReadOnly = True
            Else
                Me.txt_Code_ERP.ReadOnly = False
            End If

            Me.txt_Code_ERP.Visible = True
            _blnMAJCodeERP = True
        Else
            ' A synchronised code is shown again unchanged; otherwise the box is cleared only when
            ' the final type is Suspect.
            If Code_Erp_Synchoniser() Then
                Me.txt_Code_ERP.BoxText = _strCodeErp
            Else
                If _intTypeRelationFinal = eSchemaTypeRelation.Suspect Then
                    Me.txt_Code_ERP.BoxText = String.Empty
                End If
            End If

            Me.txt_Code_ERP.ReadOnly = True
            _blnMAJCodeERP = False
        End If

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure: presence, then format, then count
    ''' of separators, then uniqueness in the database. For example "A-B_C-" passes the format check
    ''' but fails the third, having three separators.
    ''' </summary>
    Private Sub Formulaire_Saisie_Valider()
        Dim strMessageErreur As String
        Dim strTitreErreur As String

        If g_AppProfil.TestRegistreCode_Erp(CInt(Me.cbo_Type_Relation.SelectedValue)) = True Then

            If Me.txt_Code_ERP.BoxText.Trim.Length = 0 Then
                strTitreErreur = g_Local.GetText("_#1143", "Validation du code Société ERP")
                strMessageErreur = g_Local.GetText("_#1144", "Le code société ERP est obligatoire pour ce type de société, veuillez le saisir, ou annuler vos modifications.")
                MessageBox.Show(strMessageErreur, strTitreErreur, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Return

            ElseIf System.Text.RegularExpressions.Regex.Match(Me.txt_Code_ERP.BoxText, "^([A-Z0-9\-_]{4,6})$").Length = 0 Then
                strTitreErreur = g_Local.GetText("_#1143", "Validation du code Société ERP")
                strMessageErreur = g_Local.GetText("_#1145", "Le code société ERP ne peut être composé que par les caractères suivants (A-Z,- ou _ ) et avoir une longueur minimum de 4 caractères.")
                MessageBox.Show(strMessageErreur, strTitreErreur, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Return

            ElseIf System.Text.RegularExpressions.Regex.Matches(Me.txt_Code_ERP.BoxText, "([\-_]{1})").Count > 2 Then
                strTitreErreur = g_Local.GetText("_#1143", "Validation du code Société ERP")
                strMessageErreur = g_Local.GetText("_#1146", "Le code société ERP contient trop de caractères spéciaux (- , _ ) la limite est de deux.")
                MessageBox.Show(strMessageErreur, strTitreErreur, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Return

            ElseIf Code_Erp_Unique(Me.txt_Code_ERP.BoxText) = False Then
                strTitreErreur = g_Local.GetText("_#1143", "Validation du code Société ERP")
                strMessageErreur = g_Local.GetText("_#1147", "Le code société ERP %1 existe déjà dans la base, il doit être unique.", New String() {Me.txt_Code_ERP.BoxText})
                MessageBox.Show(strMessageErreur, strTitreErreur, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Return
            End If

            _strCodeErp = Me.txt_Code_ERP.BoxText.ToUpper()

        Else
            ' For a type without a required code, only a blank box changes anything: the code
            ' becomes empty and is flagged for update. Otherwise the configured code and flag stay
            ' as they were.
            If Me.txt_Code_ERP.BoxText.Trim.Length = 0 Then
                _strCodeErp = String.Empty
                _blnMAJCodeERP = True
            End If

        End If

        Me.DialogResult = DialogResult.OK
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Returns True when the code is not found (-1 or 0) or belongs to the company being edited.
    ''' For example, a code owned by id 42 while editing company 42 is accepted. Without an
    ''' application layer it returns False.
    ''' </summary>
    Private Function Code_Erp_Unique(ByVal p_strCodeErp As String) As Boolean
        Dim lngIdSociete As Integer

        If _claAppSociete Is Nothing Then Return False

        lngIdSociete = _claAppSociete.GetId_ByCodSocieteERP(p_strCodeErp)

        If lngIdSociete = _rowSociete.id_societe Or lngIdSociete = -1 Or lngIdSociete = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Any exception is read as "synchronised", which keeps a non-empty code locked.
    ''' </summary>
    Private Function Code_Erp_Synchoniser() As Boolean
        Dim l_AppModif As AppLayer.claAppModif = New AppLayer.claAppModif

        Try
            ' Asks whether the physical crmd_societe record for this company is marked
            ' synchronised.
            Return l_AppModif.Enregistrement_Est_Synchroniser(eSchemaTable.crmd_societe, eModeEnregistrement.Physique, _rowSociete.id_societe)
        Catch ex As Exception
            Return True

        Finally
            l_AppModif = Nothing
        End Try

        Return False

    End Function

    Private Sub Formulaire_Saisie_Annuler()
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()

    End Sub

#End Region

#End Region

#Region "EVENEMENTS"

    ''' <summary>
    ''' A cleared selection is ignored, so Type_Relation_Final keeps the last real choice.
    ''' </summary>
    Private Sub cbo_Type_Relation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Type_Relation.SelectedIndexChanged
        If Me.cbo_Type_Relation.SelectedIndex = -1 Then
            Return
        End If

        _intTypeRelationFinal = CInt(Me.cbo_Type_Relation.SelectedValueMember)

        Formulaire_Controle_Affichage()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Formulaire_Saisie_Annuler()
    End Sub

    Private Sub btn_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Valider.Click
        Formulaire_Saisie_Valider()
    End Sub

#End Region

End Class
