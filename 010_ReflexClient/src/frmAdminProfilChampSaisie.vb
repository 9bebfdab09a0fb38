' Implements a modal dialog that edits one field-access rule of a profile: a table, a relation
' type, a field of that table and one of three authorisation levels, stored in a crmp_profil_champ
' row of a dataset the caller passes in. Formulaire_Configurer must run before the form is shown.
' It binds the three combos to that dataset, then either creates a new row through claAppProfil or
' finds the existing row by its key. The buttons only set flags and close. OnClosing reads those
' flags to roll back, or to check for duplicates, copy the combo values into the row and
' optionally confirm. The caller reads DialogResult and IdentifiantAjout.
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports ReflexClient.AppLayer.claAppProfil
Imports CalreVo.Kernel

Public Class frmAdminProfilChampSaisie

    ''' <summary>
    ''' Slots 1 to 6 receive the relation-type labels from the cache; slot 0 and slots 7 to 9 stay
    ''' empty.
    ''' </summary>
    Private _tabTextesLoc() As String

#Region "Variables mémoires"

    ''' <summary>
    ''' Creation or modification. It decides between a new and a loaded row, and how OnClosing and
    ''' the save step treat a close.
    ''' </summary>
    Private _ModeSaisieChamp As eModeSaisie
    ''' <summary>
    ''' The bag handed in by the caller, kept as received.
    ''' </summary>
    Private _oBag As claBag
    ''' <summary>
    ''' Reused on each table change to filter data_Champ down to the fields of the selected table.
    ''' </summary>
    Private _dvChamp As DataView

    ' Dataset
    Private _dsProfilChamp As dsProfil1

    'Class
    Private _AppProfilChamp As claAppProfil

    ' Booleen
    Private _blnInitialisation As Boolean
    ''' <summary>
    ''' The row being edited. In creation mode it is made by New_Profil_Champ; in modification mode
    ''' it is found by id_profil_champ. Validation, save and rollback all act on it.
    ''' </summary>
    Private _rowChamp As dsProfil1.crmp_profil_champRow

    'Int
    Private _IdProfil As Integer
    ''' <summary>
    ''' Reset to -1 when the form is built. In creation mode it is passed to New_Profil_Champ with
    ''' the new row.
    ''' </summary>
    Private _IdProfilChampAjout As Integer
#End Region

#Region "les proprietes"

    ''' <summary>
    ''' Exposes the id handed to New_Profil_Champ, so the caller can find the rule added in creation
    ''' mode.
    ''' </summary>
    Public Property IdentifiantAjout() As Integer
        Get
            Return _IdProfilChampAjout
        End Get
        Set(ByVal value As Integer)
            _IdProfilChampAjout = value
        End Set
    End Property
#End Region

#Region "Variables globales"

    ''' <summary>
    ''' Becomes True only once the save step accepts the entry; OnClosing maps it to OK or Abort.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False
    ''' <summary>
    ''' Set by Valider so that OnClosing saves without asking; reset when validation fails.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False

#End Region

#Region "Events"

    Public Sub New()
        InitializeComponent()
        'Init variables
        Formulaire_Initialiser()
    End Sub

    Public Sub Formulaire_Initialiser()
        _IdProfilChampAjout = -1
    End Sub


    ''' <summary>
    ''' Closing does the work of both buttons, and the checks run in this order. Cancel rolls back
    ''' first; closing a new rule any other way than with OK rolls it back too and leaves with Cancel;
    ''' in every other case the entry is validated and saved, asking for confirmation unless OK was
    ''' clicked.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        If _Btn_Escape_clic Then
            ProfilChamp_Data_Annuler()
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        End If
        ' A new row that was not confirmed with OK is always dropped, so the save step below never
        ' sees creation mode with confirmation requested.
        If _Btn_OK_clic = False AndAlso _ModeSaisieChamp = eModeSaisie.Creation Then
            ProfilChamp_Data_Annuler()
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        If ProfilChamp_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            ' For example, a modification with no pending dataset changes returns True with
            ' _SaisieEnregistree still False, so the dialog ends with Abort, not OK.
            DialogResult = IIf(_SaisieEnregistree, DialogResult.OK, DialogResult.Abort)
        Else
            ' Keeps the form open. Clearing the flag means a later close by any means other than
            ' Valider goes through the confirming path, or the rollback path for a new row.
            _Btn_OK_clic = False
            e.Cancel = True
        End If

    End Sub

#End Region

#Region "Fonctionnelles"

    ''' <summary>
    ''' Order matters: labels first, then the combo bindings, then the row. _blnInitialisation mutes
    ''' the table combo handler meanwhile, so the field list is reloaded only where this code asks
    ''' for it.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag, ByVal p_Mode As eModeSaisie, ByRef p_ds As dsProfil1, ByVal p_IdProfil As Integer, ByVal p_IdChamp As Integer) As Boolean
        ' positionner le flag pour ne pas réagir aux évènements
        _blnInitialisation = True
        'variables de travail
        _oBag = p_Bag
        _ModeSaisieChamp = p_Mode
        Formulaire_Localiser()
        _dsProfilChamp = p_ds
        'création des objets métier
        _AppProfilChamp = New claAppProfil
        Formulaire_Initialiser_Type_Relation()
        Formulaire_Initialiser_Fiche()
        ' The row is not yet chosen here, so the field list follows whatever table the freshly
        ' bound combo selects.
        Formulaire_Initialiser_Champ()

        ' Chargement du filtre
        _IdProfil = p_IdProfil
        Dim retour As Boolean
        If p_Mode = eModeSaisie.Creation Then
            retour = ProfilChamp_Saisie_Initialiser()
        Else
            ' p_IdChamp is the id_profil_champ key of the rule to edit.
            retour = ProfilChamp_Saisie_Charger(p_IdProfil, p_IdChamp)
        End If
        _blnInitialisation = False
        Return retour
    End Function

#End Region

#Region "Méthodes privées"

    Private Sub Formulaire_Localiser()

        ReDim _tabTextesLoc(9)
        _tabTextesLoc(1) = g_AppCache.LibFix_TypeRelation(eSchemaTypeRelation.Suspect)
        _tabTextesLoc(2) = g_AppCache.LibFix_TypeRelation(eSchemaTypeRelation.Prospect)
        _tabTextesLoc(3) = g_AppCache.LibFix_TypeRelation(eSchemaTypeRelation.Client)
        _tabTextesLoc(4) = g_AppCache.LibFix_TypeRelation(eSchemaTypeRelation.Fournisseur)
        _tabTextesLoc(5) = g_AppCache.LibFix_TypeRelation(eSchemaTypeRelation.Partenaire)
        _tabTextesLoc(6) = g_AppCache.LibFix_TypeRelation(eSchemaTypeRelation.Concurrent)

        Me.Text = g_Local.GetText("_#1104", "Détail du profil de gestion des modifications")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")
        btn_Valider.Text = g_Local.GetText("_#1103", "Valider")

        cbo_Table.LabelText = g_Local.GetText("_#0419", "Table")
        cbo_Champ.LabelText = g_Local.GetText("_#0296", "Champ")
        cbo_Type.LabelText = g_Local.GetText("_#1173", "Type")

        grpAutorisation.Text = g_Local.GetText("_#1198", "Autorisation")
        rdo_Modification.Text = g_Local.GetText("_#1199", "Modification autorisée")
        rdo_Visualisation.Text = g_Local.GetText("_#1200", "En consultation seulement")
        rdo_Invisibilite.Text = g_Local.GetText("_#1115", "Invisible")

    End Sub

    Private Sub Formulaire_Initialiser_Type_Relation()
        cbo_Type.DataSource = _dsProfilChamp.data_Type_Relation
        cbo_Type.DisplayMember = "lib_type_relation"
        cbo_Type.ValueMember = "id_type_relation"
    End Sub

    Private Sub Formulaire_Initialiser_Fiche()
        cbo_Table.DataSource = _dsProfilChamp.data_Table
        cbo_Table.DisplayMember = "lib_table"
        cbo_Table.ValueMember = "id_table"
    End Sub

    Private Sub Formulaire_Initialiser_Champ()
        If cbo_Table.SelectedValue Is Nothing Then
            Exit Sub
        End If
        If _dvChamp Is Nothing Then
            'cahrgement du dataview
            _dvChamp = New DataView
        End If
        ' init du filtre
        cbo_Champ.DataSource = Nothing
        _dvChamp.Table = _dsProfilChamp.data_Champ
        ' Builds a filter such as "id_table =  3" from the selected table id. ToTable then copies
        ' the matching rows, so the combo is bound to a snapshot of them.
        _dvChamp.RowFilter = "id_table =  " & cbo_Table.SelectedValue.ToString
        'init de la combo
        cbo_Champ.DisplayMember = "lib_champ"
        cbo_Champ.ValueMember = "id_champ"
        cbo_Champ.DataSource = _dvChamp.ToTable()

    End Sub

    Private Sub Formulaire_Initialiser_Autorisation()
        If cbo_Champ.SelectedValue Is Nothing Then
            Exit Sub
        End If
        Try
            Dim DI_View As DataRowView = CType(cbo_Champ.SelectedItem, DataRowView)
            ' When the field's opt_invisible column is False, the Invisible choice is disabled.
            ' Any error, such as an item that is not a DataRowView, leaves the radio state
            ' unchanged.
            If Not DI_View.Item("opt_invisible") Then
                rdo_Invisibilite.Enabled = False
            Else

                rdo_Invisibilite.Enabled = True
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Function ProfilChamp_Saisie_Initialiser() As Boolean
        ' A new rule starts on the crmp_equipecom table with type 0 and field 0. The result of
        ' New_Profil_Champ decides whether configuration succeeds.
        cbo_Table.SelectedValue = eSchemaTable.crmp_equipecom
        cbo_Type.SelectedValue = 0
        cbo_Champ.SelectedValue = 0

        If _AppProfilChamp.New_Profil_Champ(_dsProfilChamp, _rowChamp, _IdProfil, _IdProfilChampAjout) = False Then
            Return False
        End If

        Return True

    End Function

    Private Function ProfilChamp_Saisie_Charger(ByVal p_IdProfil As Integer, ByVal p_IdChamp As Integer) As Boolean
        'charge les infos
        _rowChamp = _dsProfilChamp.crmp_profil_champ.FindByid_profil_champ(p_IdChamp)
        If _rowChamp IsNot Nothing Then
            cbo_Table.SelectedValue = _rowChamp.id_table
            ' The table handler is muted during configuration, so the field list is reloaded here.
            ' This must happen before num_champ is selected, or that field would not be in the
            ' list.
            Formulaire_Initialiser_Champ()
            cbo_Type.SelectedValue = _rowChamp.id_type_relation
            cbo_Champ.SelectedValue = _rowChamp.num_champ
            f_Set_Habilitation(_rowChamp.habilitation)
        Else
            ' An unknown key closes through the cancel path, yet the function still returns True.
            _Btn_Escape_clic = True
            Me.Close()
        End If


        Return True
    End Function

    Private Function ProfilChamp_Saisie_Valider() As Boolean
        'Toutes les vérifications
        Dim tmpRecherche As DataRow()

        Try
            ' Looks for another rule of the same profile with the same table, type and field. A
            ' row with id 12 adds "AND id_profil_champ <> 12" so it does not match itself; a new
            ' row with id 0 gets no such exclusion. Any exception counts as a failed validation
            ' and keeps the form open.
            tmpRecherche = _rowChamp.Table.Select("id_table = " & cbo_Table.SelectedValueMember & " AND " & _
                                                         "id_type_relation = " & cbo_Type.SelectedValueMember & " AND " & _
                                                        "num_champ =  " & cbo_Champ.SelectedValueMember & " AND " & _
                                                        "id_profil = " & _rowChamp.id_profil & _
                                                        IIf(_rowChamp.id_profil_champ = 0, "", " AND  id_profil_champ <> " & _rowChamp.id_profil_champ))
            If tmpRecherche.Length > 0 Then
                MsgBox(g_Local.GetText("_#1105", _
                                     "Cette habilitation existe déjà pour le profil courant"), MsgBoxStyle.Exclamation, g_Local.GetText("_#1100", "Création d'une habilitation"))
                Return False
            Else
                ProfilChamp_Enregistre_Informations()
            End If
        Catch ex As Exception
            'problème de validation
            Return False
        End Try

        Return True

    End Function

    Private Function ProfilChamp_Enregistre_Informations() As Boolean

        ' Copies the three combo values and the chosen level into the row, then calls the row's
        ' Initialise. It always reports success.
        _rowChamp.id_table = cbo_Table.SelectedValueMember
        _rowChamp.id_type_relation = cbo_Type.SelectedValueMember
        _rowChamp.num_champ = cbo_Champ.SelectedValueMember
        _rowChamp.habilitation = f_Get_Habilitation()

        _rowChamp.Initialise()

        Return True

    End Function


    Private Function ProfilChamp_Data_Annuler() As Boolean

        Try

            ' Rolls back the row of this entry, the new one or the loaded one; the other rules keep
            ' their pending changes. Any error returns False.
            _rowChamp.RejectChanges()
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' p_Confirmer is True when the form was closed without Valider. Returning False makes
    ''' OnClosing cancel the close. Answering No rolls the row back and still returns True, but
    ''' leaves _SaisieEnregistree False, so the dialog ends with Abort.
    ''' </summary>
    Private Function ProfilChamp_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        If Not ProfilChamp_Saisie_Valider() Then
            Return False
        End If
        Dim msg As String
        Dim ret As MsgBoxResult
        Dim titre As String


        If _ModeSaisieChamp = eModeSaisie.Creation Then
            If p_Confirmer Then
                titre = g_Local.GetText("_#1100", "Création d'une habilitation")
                msg = g_Local.GetText("_#1101", _
                            "Voulez-vous enregistrer la nouvelle règle d'habilitation ?", _
                        _rowChamp.crmp_profilRow.lib_profil)

                ret = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, titre)
                If ret = MsgBoxResult.No Then
                    ProfilChamp_Data_Annuler()
                    Return True
                End If
            End If
            _SaisieEnregistree = True
            Return True
        Else
            'if update then
            If DatasetTools.HasChanges(_dsProfilChamp) = False Then
                Return True
            End If
            If p_Confirmer Then
                titre = g_Local.GetText("_#1102", "Modification d'un profil")
                msg = g_Local.GetText("_#1185", _
                                    "Voulez-vous enregistrer les modifications apportées au profil %1 ?", _
                                _rowChamp.crmp_profilRow.lib_profil)

                ret = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, titre)
                If ret = MsgBoxResult.No Then
                    ProfilChamp_Data_Annuler()
                    Return True
                End If
            End If
            _SaisieEnregistree = True
            Return True
        End If

    End Function

    ''' <summary>
    ''' Maps the radios to 0 (modification allowed), 1 (view only) and 2 (invisible), the inverse of
    ''' f_Set_Habilitation.
    ''' </summary>
    Private Function f_Get_Habilitation() As Integer
        If rdo_Modification.Checked Then
            Return 0
        ElseIf rdo_Visualisation.Checked Then
            Return 1
        ElseIf rdo_Invisibilite.Checked Then

            Return 2
        End If
    End Function


    ''' <summary>
    ''' Values other than 0, 1 or 2 leave the radios as they are.
    ''' </summary>
    Private Sub f_Set_Habilitation(ByVal p_Habilitation As Integer)
        Select Case p_Habilitation
            Case 0
                rdo_Modification.Checked = True
            Case 1
                rdo_Visualisation.Checked = True
            Case 2
                rdo_Invisibilite.Checked = True
        End Select

    End Sub

#End Region

#Region "Events Control"

    Private Sub btn_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Valider.Click
        'voir on closing
        _Btn_OK_clic = True
        ' Close raises OnClosing, where the save is actually done.
        Me.Close()
    End Sub
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        'voir on closing
        _Btn_Escape_clic = True
        ' OnClosing sees this flag before any other check and rolls the row back.
        Me.Close()
    End Sub

    Private Sub cbo_Table_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Table.SelectedIndexChanged
        If _blnInitialisation Then
            Exit Sub
        End If
        Formulaire_Initialiser_Champ()
    End Sub

    ''' <summary>
    ''' Unlike the table handler, this one has no initialisation guard, so it also runs while the
    ''' form is being configured.
    ''' </summary>
    Private Sub cbo_Champ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Champ.SelectedIndexChanged
        Formulaire_Initialiser_Autorisation()
    End Sub


#End Region

End Class
