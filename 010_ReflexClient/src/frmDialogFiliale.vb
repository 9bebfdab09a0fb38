' A dialog that declares a link between two companies, or shows an existing one. The link is
' either a capital holding with a percentage or a typed relation picked from a cached list. The
' caller fills the public fields and then calls Formulaire_Configurer with the mode. Every way of
' closing runs through OnClosing. It chooses Abort, OK or Cancel, or it keeps the dialog open, and
' it saves through Filiale_Saisie_Enregistrer. _FormulaireCharge keeps the event handlers idle
' while the form loads or writes, and the two button flags record what started the close.
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Public Class frmDialogFiliale
    Inherits System.Windows.Forms.Form

#Region " Fonctions & Sub publiques "

    Public ds_ListeSociete As dsSociete1
    Public ds_ListeFiliale As dsFiliale1
    ''' <summary>
    ''' Id and label of the company the dialog is opened from. In creation it fills the upper box.
    ''' In modification it is compared with the row's ids to place each company in a box.
    ''' </summary>
    Public _Id_Societe As Integer = 0
    Public _Lib_Societe As String = ""
    ''' <summary>
    ''' Key that Filiale_Saisie_Charger looks up in ds_ListeFiliale.
    ''' </summary>
    Public _Id_Filiale As Integer = 0

#End Region

#Region " Fonctions et Sub privées "

    ''' <summary>
    ''' Ids behind the upper and lower company boxes. 0 means no company chosen yet, and OnClosing
    ''' treats that as nothing to create.
    ''' </summary>
    Private _Id_Societe_Mere As Integer = 0
    Private _Id_Societe_Filiale As Integer = 0

    ''' <summary>
    ''' The row loaded in modification. Its pourcentage is the baseline for change detection and the
    ''' old value sent with the update.
    ''' </summary>
    Private row_ListeFiliale As dsFiliale1.crmd_filialeRow
    Private _App_Filiale As claAppFiliale
    ''' <summary>
    ''' False until a mode is configured and while a write runs. The radio and picker handlers exit
    ''' while it is false, so Checked changes made during loading do not clear the boxes.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ModeSaisie As eModeSaisie
    ''' <summary>
    ''' Set only after a successful write. OnClosing uses it to choose OK rather than Cancel.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False

    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    ''' <summary>
    ''' Keeps the relation list and its images from being added twice when the same instance is
    ''' configured again.
    ''' </summary>
    Private _ComboBoxCharge As Boolean = False

    Private _ToolTip As New ToolTip

#End Region

#Region " Code généré par le Concepteur Windows Form "

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()
    End Sub

#End Region

#Region " KeyPress & Activate & Close "

    ''' <summary>
    ''' Escape is handled like the Annuler button: it closes with Abort and saves nothing.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order. Escape or Annuler gives Abort at once. A creation with a company still
    ''' missing also gives Abort, unless OK was clicked. Otherwise the save runs, and confirmation
    ''' is asked only when OK did not start the close, for example the title-bar button. Example: in
    ''' modification the user changes 25 to 30, closes with the title bar and answers No.
    ''' Enregistrer returns True, _SaisieEnregistree stays False, and the result is Cancel.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Note : le Me.Close() par défaut du VB est modifié en OnClosing()
        If _Btn_Escape_clic Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        End If
        If (Not _Btn_OK_clic) And _
            (_ModeSaisie = eModeSaisie.Creation And _
                (_Id_Societe_Mere = 0 Or _Id_Societe_Filiale = 0)) Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        End If

        If Filiale_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            Me.DialogResult = CType( _
                IIf(_SaisieEnregistree, _
                        Windows.Forms.DialogResult.OK, _
                        Windows.Forms.DialogResult.Cancel), _
                DialogResult)
        Else
            ' Le "Close()" ne doit pas fermer le Dlg...
            _Btn_OK_clic = False
            ' A failed write keeps the dialog open. _Btn_OK_clic was reset above, so the next
            ' close asks for confirmation again.
            e.Cancel = True
        End If


    End Sub

#End Region

#Region " Initialiser "

    ''' <summary>
    ''' Runs from the constructor. The texts are localised first. The application object is then
    ''' built from the global user's environment and user ids.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        ' Appeler avant toute autre instruction
        Formulaire_Localiser()

        _App_Filiale = New claAppFiliale( _
                        [Global].g_WinUser.ID_Env, _
                        [Global].g_WinUser.ID_User)


    End Sub

    ''' <summary>
    ''' Resets the per-display flags so a reused instance starts clean. Returns False only when a
    ''' modification cannot find its row.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean

        _SaisieEnregistree = False
        _Btn_OK_clic = False
        _Btn_Escape_clic = False

        If p_Mode = eModeSaisie.Creation Then
            Return Filiale_Saisie_Initialiser()
        Else
            Return Filiale_Saisie_Charger()
        End If

    End Function

    ''' <summary>
    ''' Each text is fetched by key, with a French default used as fallback.
    ''' </summary>
    Private Sub Formulaire_Localiser()

        txt_Societe_Mere.LabelText = [Global].g_Local.GetText("_#0432", "La Société") & " :"
        rad_Mere.Text = [Global].g_Local.GetText("_#0433", "Détient")
        lbl_mere.Text = [Global].g_Local.GetText("_#0434", "% du capital de")
        rad_Filiale.Text = [Global].g_Local.GetText("_#0435", "Est détenue à hauteur de")
        lbl_Filiale.Text = [Global].g_Local.GetText("_#0436", "% du capital par")
        txt_Societe_Filiale.LabelText = [Global].g_Local.GetText("_#0432", "La Société") & " :"

        btn_OK.Text = [Global].g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = [Global].g_Local.GetText("_#0426", "Annuler")

        _ToolTip.SetToolTip(btn_Inverser, [Global].g_Local.GetText("_#0750", "Inverser les sociétés entre la zone du haut et celle du bas"))
    End Sub

#End Region

#Region " Sub & fonction privées "

    ''' <summary>
    ''' Rows with id_relation of 0 or less are skipped. Each kept row adds one combo entry and one
    ''' image, so the two lists grow in step. An icon number outside 1 to 8 gets the blank image.
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()
        If _ComboBoxCharge Then Exit Sub
        Dim row As dsRelation0.crmp_relationRow
        For Each row In [Global].g_AppCache.ds_Relation.crmp_relation.Rows
            If row.id_relation > 0 Then
                cbo_Relation.AddKey("  " & row.lib_relation, row.id_relation)
                Select Case row.num_icone
                    Case 1
                        ima_Relation.Images.Add(resImages.crm_proximite)
                    Case 2
                        ima_Relation.Images.Add(resImages.restaurant)
                    Case 3
                        ima_Relation.Images.Add(resImages.hotel)
                    Case 4
                        ima_Relation.Images.Add(resImages.crm_concurrent)
                    Case 5
                        ima_Relation.Images.Add(resImages.crm_partenaire)
                    Case 6
                        ima_Relation.Images.Add(resImages.concurrent_du_client)
                    Case 7
                        ima_Relation.Images.Add(resImages.partenaire_du_client)
                    Case 8
                        ima_Relation.Images.Add(resImages.fournisseur_du_client)
                    Case Else
                        ima_Relation.Images.Add(resImages.vide)
                End Select
            End If
        Next
        cbo_Relation.ImageList = ima_Relation
        cbo_Relation.ImageItemVisible = True
        _ComboBoxCharge = True
    End Sub

#End Region

#Region " Phase de modification "

    ''' <summary>
    ''' The current company is fixed in the upper box with its picker off, and only the lower box
    ''' can be picked. The dialog starts in relation mode on the first list entry. The percentage
    ''' boxes stay read-only until a holding radio is chosen, which is handled by
    ''' rad_CheckedChanged. _FormulaireCharge is set only after the radio is checked, so the handler
    ''' ignores that change.
    ''' </summary>
    Private Function Filiale_Saisie_Initialiser() As Boolean

        ' Mode Saisie
        rad_Relation.Enabled = True
        rad_Mere.Enabled = True
        rad_Filiale.Enabled = True
        txt_Societe_Mere.RbtnEnabled = False
        cbo_Relation.Enabled = True
        txt_Pourcentage_Mere.ReadOnly = True
        txt_Pourcentage_Filiale.ReadOnly = True
        txt_Societe_Filiale.RbtnEnabled = True

        ' Contenu initial
        _Id_Societe_Mere = _Id_Societe
        _Id_Societe_Filiale = 0

        txt_Societe_Mere.BoxText = _Lib_Societe
        txt_Societe_Filiale.BoxText = ""

        rad_Relation.Checked = True
        txt_Pourcentage_Mere.BoxText = ""
        txt_Pourcentage_Filiale.BoxText = ""
        Formulaire_Charger_ComboBox()
        cbo_Relation.SelectedIndex = 0

        btn_OK.Visible = True
        btn_Inverser.Visible = True

        _ModeSaisie = eModeSaisie.Creation
        _FormulaireCharge = True

        Me.Text = [Global].g_Local.GetText("_#0082", "Déclaration d'une relation")

        Filiale_Saisie_Initialiser = True
    End Function

    ''' <summary>
    ''' Everything is locked in modification. For a holding link (id_relation 0), the only editable
    ''' field is the percentage box on the side where the current company stands. A typed relation
    ''' is read-only, and btn_OK is hidden.
    ''' </summary>
    Private Function Filiale_Saisie_Charger() As Boolean

        row_ListeFiliale = ds_ListeFiliale.crmd_filiale.FindByid_filiale(_Id_Filiale)

        If row_ListeFiliale Is Nothing Then
            MsgBox("Internal Error : 'Filiale' Not Found", MsgBoxStyle.Critical)
            Return False
        End If

        rad_Relation.Enabled = False
        rad_Mere.Enabled = False
        rad_Filiale.Enabled = False
        cbo_Relation.Enabled = False
        txt_Societe_Mere.RbtnEnabled = False
        txt_Societe_Filiale.RbtnEnabled = False

        _Id_Societe_Mere = row_ListeFiliale.id_societe_mere
        _Id_Societe_Filiale = row_ListeFiliale.id_societe_filiale

        ' A holding link always shows the current company in the upper box. The radio says whether
        ' that company holds the other one or is held by it.
        If row_ListeFiliale.id_relation = 0 Then
            txt_Societe_Mere.BoxText = _Lib_Societe
            txt_Societe_Filiale.BoxText = row_ListeFiliale.lib_societe

            If _Id_Societe = _Id_Societe_Mere Then
                rad_Mere.Checked = True
                txt_Pourcentage_Mere.BoxText = row_ListeFiliale.pourcentage
                txt_Pourcentage_Filiale.BoxText = ""
                txt_Pourcentage_Mere.ReadOnly = False
                txt_Pourcentage_Filiale.ReadOnly = True
            Else
                rad_Filiale.Checked = True
                txt_Pourcentage_Mere.BoxText = ""
                txt_Pourcentage_Filiale.BoxText = row_ListeFiliale.pourcentage
                txt_Pourcentage_Mere.ReadOnly = True
                txt_Pourcentage_Filiale.ReadOnly = False
            End If

            btn_OK.Visible = True

        Else
            If _Id_Societe = row_ListeFiliale.id_societe_mere Then
                txt_Societe_Mere.BoxText = _Lib_Societe
                txt_Societe_Filiale.BoxText = row_ListeFiliale.lib_societe
            Else
                txt_Societe_Mere.BoxText = row_ListeFiliale.lib_societe
                txt_Societe_Filiale.BoxText = _Lib_Societe
            End If
            rad_Relation.Checked = True
            txt_Pourcentage_Mere.BoxText = ""
            txt_Pourcentage_Filiale.BoxText = ""
            txt_Pourcentage_Mere.ReadOnly = True
            txt_Pourcentage_Filiale.ReadOnly = True
            Formulaire_Charger_ComboBox()
            ' Relation rows written by this dialog store pourcentage 0. The empty percentage boxes
            ' then read as 0, so closing finds no change and writes nothing.
            cbo_Relation.SelectedKey = row_ListeFiliale.id_relation

            btn_OK.Visible = False
        End If

        btn_Inverser.Visible = False

        _ModeSaisie = eModeSaisie.Modification
        _FormulaireCharge = True

        Me.Text = [Global].g_Local.GetText("_#0017", "Relation") & " #" & row_ListeFiliale.id_filiale
        Filiale_Saisie_Charger = True
    End Function

    ''' <summary>
    ''' Returns True when the dialog may close: after a write, after the user answers No, or when
    ''' there is nothing to save. Returns False only when the write fails. In modification, the
    ''' change check runs before any question, so an unchanged row closes silently.
    ''' </summary>
    Private Function Filiale_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        Dim l_Msg As String
        Dim l_Msgbox_Titre As String

        If _ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                l_Msgbox_Titre = [Global].g_Local.GetText("_#0082", "Déclaration d'une relation")
                l_Msg = [Global].g_Local.GetText("_#0084", "Voulez-vous enregistrer cette relation ?")

                If MsgBox(l_Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, l_Msgbox_Titre) = MsgBoxResult.No Then
                    Filiale_Saisie_Enregistrer = True
                    Exit Function
                End If
            End If
            Filiale_Saisie_Enregistrer = Filiale_Data_Creer()
        Else
            If Filiale_Data_Change() = False Then
                ' Rien a faire
                Filiale_Saisie_Enregistrer = True
                Exit Function
            End If
            If p_Confirmer Then
                l_Msgbox_Titre = [Global].g_Local.GetText("_#0083", "Modification d'une relation")
                l_Msg = [Global].g_Local.GetText("_#0085", "Voulez-vous enregistrer les modifications apportées à cette relation ?")

                If MsgBox(l_Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, l_Msgbox_Titre) = MsgBoxResult.No Then
                    Filiale_Saisie_Enregistrer = True
                    Exit Function
                End If
            End If
            Filiale_Saisie_Enregistrer = Filiale_Data_Modifier()
        End If

    End Function

    ''' <summary>
    ''' Compares the stored percentage with the box of the checked side. Any state other than
    ''' rad_Mere reads the lower box. Val turns empty text into 0. Example: stored 25 and box "25"
    ''' means no change; box "30" means a change.
    ''' </summary>
    Private Function Filiale_Data_Change() As Boolean

        If rad_Mere.Checked Then
            Return row_ListeFiliale.pourcentage <> Val(txt_Pourcentage_Mere.Text)
        Else
            Return row_ListeFiliale.pourcentage <> Val(txt_Pourcentage_Filiale.Text)
        End If

    End Function

    ''' <summary>
    ''' Takes a blank row from the application layer and fills row 0. With rad_Filiale the ids are
    ''' stored reversed, because the lower company holds the upper one. Example: upper 12, lower 40,
    ''' rad_Filiale, 35 gives mere 40, filiale 12, 35%. Relation mode stores the ids as shown, the
    ''' chosen key and 0%. _FormulaireCharge is restored on both outcomes.
    ''' </summary>
    Private Function Filiale_Data_Creer() As Boolean
        Dim l_DsFiliale As New dsFiliale0
        Dim l_RowFiliale As dsFiliale0.crmd_filialeRow
        Dim l_Msg As String
        Dim l_Msgbox_Titre As String

        _FormulaireCharge = False

        ' Initisliser un nouveau row relation
        _App_Filiale.New_Detail_Filiale(l_DsFiliale)

        l_RowFiliale = l_DsFiliale.crmd_filiale.Rows(0)
        If rad_Mere.Checked Then
            l_RowFiliale.id_societe_mere = _Id_Societe_Mere
            l_RowFiliale.id_societe_filiale = _Id_Societe_Filiale
            l_RowFiliale.id_relation = 0
            l_RowFiliale.pourcentage = Val(txt_Pourcentage_Mere.Text)
        ElseIf rad_Filiale.Checked Then
            l_RowFiliale.id_societe_mere = _Id_Societe_Filiale
            l_RowFiliale.id_societe_filiale = _Id_Societe_Mere
            l_RowFiliale.id_relation = 0
            l_RowFiliale.pourcentage = Val(txt_Pourcentage_Filiale.Text)
        Else
            l_RowFiliale.id_societe_mere = _Id_Societe_Mere
            l_RowFiliale.id_societe_filiale = _Id_Societe_Filiale
            l_RowFiliale.id_relation = cbo_Relation.SelectedKey
            l_RowFiliale.pourcentage = 0
        End If

        ' Procéder a l'écriture d'un nouveau row table relation
        If _App_Filiale.Add_Detail_Filiale(l_DsFiliale) Then
            _SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            l_Msgbox_Titre = [Global].g_Local.GetText("_#0082", "Déclaration d'une relation")
            l_Msg = [Global].g_Local.GetText("_#0058", "Création impossible") & " : " & _App_Filiale.ErrorMsg

            MsgBox(l_Msg, MsgBoxStyle.Critical, l_Msgbox_Titre)
            ' Objet appl pas fiable suite erreur writing
            _FormulaireCharge = True
            Return False
        End If

    End Function

    Private Function Filiale_Data_Modifier() As Boolean
        Dim l_Msg As String
        Dim l_Msgbox_Titre As String
        ' Val returns a Double that is narrowed to Byte. The text must therefore read as a value
        ' from 0 to 255, and fractions are rounded.
        Dim l_Pourcentage As Byte

        _FormulaireCharge = False

        If rad_Mere.Checked Then
            l_Pourcentage = Val(txt_Pourcentage_Mere.Text)
        Else
            l_Pourcentage = Val(txt_Pourcentage_Filiale.Text)
        End If

        ' Sends the link id, the held company, the old percentage and the new one. The update is
        ' based on the row as loaded, not on the boxes.
        If _App_Filiale.Update_Pourcentage( _
            _Id_Filiale, _
            row_ListeFiliale.id_societe_filiale, _
            row_ListeFiliale.pourcentage, _
            l_Pourcentage) Then
            _SaisieEnregistree = True
            _FormulaireCharge = True
            Return True
        Else
            l_Msgbox_Titre = [Global].g_Local.GetText("_#0083", "Modification d'une relation")
            l_Msg = [Global].g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_Filiale.ErrorMsg

            MsgBox(l_Msg, MsgBoxStyle.Critical, l_Msgbox_Titre)
            _FormulaireCharge = True
            Return False
        End If

    End Function
#End Region

    ''' <summary>
    ''' Shared by the three radios. It clears the percentage of any holding side that is not
    ''' checked. Only the checked side's box is editable, and the relation list is enabled only in
    ''' relation mode.
    ''' </summary>
    Private Sub rad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad_Mere.CheckedChanged, rad_Filiale.CheckedChanged, rad_Relation.CheckedChanged
        If _FormulaireCharge = False Then Exit Sub
        If Not rad_Mere.Checked Then
            txt_Pourcentage_Mere.BoxText = ""
        End If
        If Not rad_Filiale.Checked Then
            txt_Pourcentage_Filiale.BoxText = ""
        End If
        txt_Pourcentage_Mere.ReadOnly = Not rad_Mere.Checked
        txt_Pourcentage_Filiale.ReadOnly = Not rad_Filiale.Checked
        cbo_Relation.Enabled = rad_Relation.Checked
    End Sub

    ''' <summary>
    ''' The picker excludes the company already in the lower box, so one company cannot stand on
    ''' both sides. It also hides id 0. The id and label change only when the picker returns OK. The
    ''' picker is disposed afterwards either way.
    ''' </summary>
    Private Sub txt_Societe_Mere_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Societe_Mere.RightButtonClick

        If Not _FormulaireCharge Then Exit Sub

        Dim l_form As New frmPickerSociete

        With l_form
            .ds_ListeSociete = Me.ds_ListeSociete
            .StartPosition = FormStartPosition.CenterParent
            ._Option_Id_interdit = _Id_Societe_Filiale
            ._Option_Voir_Id_zero = False
            .Formulaire_Configurer()

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                _Id_Societe_Mere = ._Id_Choisi
                txt_Societe_Mere.BoxText = ._Lib_Choisi
                Me.Select(True, True)
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Same as the upper picker, but the company in the upper box is the one excluded.
    ''' </summary>
    Private Sub txt_Societe_Filiale_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Societe_Filiale.RightButtonClick

        If Not _FormulaireCharge Then Exit Sub

        Dim l_form As New frmPickerSociete

        With l_form
            .ds_ListeSociete = Me.ds_ListeSociete
            .StartPosition = FormStartPosition.CenterParent
            ._Option_Id_interdit = _Id_Societe_Mere
            ._Option_Voir_Id_zero = False
            .Formulaire_Configurer()

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                _Id_Societe_Filiale = ._Id_Choisi
                txt_Societe_Filiale.BoxText = ._Lib_Choisi
                Me.Select(True, True)
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' The flag tells OnClosing to save without asking and to skip the missing-company Abort.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        _Btn_OK_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the escape flag, so the close gives Abort and skips saving.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        _Btn_Escape_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Swaps labels and ids between the boxes. The picker is then disabled on whichever box holds
    ''' the current company. Example: upper 12 (current), lower 40. After the swap the upper box
    ''' holds 40 with its picker on, and the lower box holds 12 with its picker off.
    ''' </summary>
    Private Sub btn_Inverser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Inverser.Click
        Dim l_Temp As String

        l_Temp = txt_Societe_Mere.BoxText
        txt_Societe_Mere.BoxText = txt_Societe_Filiale.BoxText
        txt_Societe_Filiale.BoxText = l_Temp

        Dim l_Int As Integer
        l_Int = _Id_Societe_Mere
        _Id_Societe_Mere = _Id_Societe_Filiale
        _Id_Societe_Filiale = l_Int

        If _Id_Societe = _Id_Societe_Mere Then
            txt_Societe_Mere.RbtnEnabled = False
            txt_Societe_Filiale.RbtnEnabled = True
        Else
            txt_Societe_Mere.RbtnEnabled = True
            txt_Societe_Filiale.RbtnEnabled = False
        End If

    End Sub

End Class
