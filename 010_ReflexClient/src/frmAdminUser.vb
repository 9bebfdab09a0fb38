' Hosts the user administration screen: a read-only grid of users, with buttons to create or
' modify a user through frmAdminUserSaisie. Formulaire_Configurer must be called right after
' construction with the shared bag. It localizes the captions, builds the grid columns, opens an
' administration session through claAppSynchro while a progress window shows its advancement, and
' then loads the list. The session flag set there decides whether closing the form, by button,
' Escape or otherwise, ends the session in OnClosing. After each confirmed entry dialog the list
' is reloaded from the application layer and the active-only filter is applied again.
Imports CalreVo.Kernel
Imports CalreVo.Controls

Public Class frmAdminUser

    ''' <summary>
    ''' Session object created in Debute_Administration_Users and set to Nothing in
    ''' Termine_Administration_Users; f_Rafraichir_Fenetre_Progression reads its progress values
    ''' only while it is set.
    ''' </summary>
    Private WithEvents _AppSynchro As AppLayer.claAppSynchro
#Region " Variables privées "

    ''' <summary>
    ''' Shared bag given to Formulaire_Configurer and passed to every application-layer object and
    ''' entry dialog this form creates, so it must be set before any of them are used.
    ''' </summary>
    Private _oBag As StorageArea.claBag

    ''' <summary>
    ''' Dataset refilled by User_ChargerListe; dv_ListeUser is replaced by a new view over its
    ''' crmp_user table on each reload, so keep no reference to an older view.
    ''' </summary>
    Public ds_ListeUser As New StorageArea.dsUser1
    Public dv_ListeUser As New DataView

    ''' <summary>
    ''' True only while a session has to be ended on close. It is set before the session is started
    ''' and reset if the start fails.
    ''' </summary>
    Private _Debute_Administration_Users_OK As Boolean = False

#End Region

    ''' <summary>
    ''' Progress window created when the session starts and created again in
    ''' Termine_Administration_Users if it has already been disposed.
    ''' </summary>
    Dim _frmSynchro As frmSynchro

#Region " Constructeur "

    '*-----------------------------------------------------------------------------------------
    '* New - Constructeur de la classe
    '*-----------------------------------------------------------------------------------------
    Public Sub New()

        InitializeComponent()
        Formulaire_Initialiser()

    End Sub

#End Region

#Region " Events "

    '*-----------------------------------------------------------------------------------------
    '* Formulaire_Initialiser - Initialise le formulaire
    '*-----------------------------------------------------------------------------------------
    Public Sub Formulaire_Initialiser()
    End Sub

    '*-----------------------------------------------------------------------------------------
    '* OnClosing - A la fermeture du formulaire, on termine
    '*             l'administration des utilisateurs
    '*-----------------------------------------------------------------------------------------
    Protected Overloads Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Ends the session only when it was started, so a form whose start failed never reaches
        ' the internal error message in Termine_Administration_Users.
        If _Debute_Administration_Users_OK Then Termine_Administration_Users()

    End Sub

#End Region

#Region " Méthodes public "

    '*-----------------------------------------------------------------------------------------
    '* Formulaire_Configurer - Appelé juste apres l'instantiation de la form,
    '*                         pour initialiser
    '*-----------------------------------------------------------------------------------------
    Public Function Formulaire_Configurer(ByVal p_Bag As StorageArea.claBag) As Boolean

        _oBag = p_Bag

        _Debute_Administration_Users_OK = True
        Formulaire_Localiser()

        User_InitGrille()

        ' On failure the flag is reset before Close so that OnClosing does not try to end a
        ' session that never started, and the list is not loaded.
        If Not Debute_Administration_Users() Then
            _Debute_Administration_Users_OK = False
            Me.Close()
            Return False
        End If

        ' A load failure leaves the session open; it is ended when the form closes.
        If Not User_ChargerListe() Then Return False

        Return True

    End Function

#End Region

#Region " Méthodes private "

    '*-----------------------------------------------------------------------------------------
    '* Formulaire_Localiser - localise les composants du formulaire 
    '*-----------------------------------------------------------------------------------------
    Private Sub Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#0430", "Administration des utilisateurs")
        btn_Terminer.Text = g_Local.GetText("_#0409", "Terminer")
        btn_ts_AdminUser_Modifier.Text = g_Local.GetText("_#0605", "Modifier")
        btn_ts_AdminUser_Nouveau.Text = g_Local.GetText("_#1097", "Nouveau")
        chk_filtre_voir_inactif.LabelText = g_Local.GetText("_#0438", "Voir les utilisateurs non actifs")

    End Sub

    '*-----------------------------------------------------------------------------------------
    '* User_InitGrille - Initialise la grille des users
    '*-----------------------------------------------------------------------------------------
    Public Sub User_InitGrille()

        Dim ts_Tableau As New DataGridTableStyle

        ' Index 0 of the array stays unused, and columns are numbered 1 to 6 in grid order. Each
        ' column routes its cell formatting to User_FormatterCellules.
        Dim c(6) As VSDataGridTextBoxColumn
        For i As Integer = 1 To 6
            c(i) = New VSDataGridTextBoxColumn(i)
            AddHandler c(i).CellFormat, AddressOf User_FormatterCellules
        Next

        ' Column 1 shows the boolean actif field, the same field tested by the row filter in
        ' User_ChargerListe.
        c(1).ColumnType = eTextBoxColumnType.Boolean

        ' Passage en multilangue
        lbl_ts_AdminUser_Titre.Text = g_Local.GetText("_#0311", "Liste des Utilisateurs")

        gri_ListeUser.TableStyles.Add(ts_Tableau)

        With ts_Tableau
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {c(1), c(2), c(3), c(4), c(5), c(6)})
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' The style applies only when its MappingName matches the name of the bound table,
            ' crmp_user in User_ChargerListe; otherwise the grid falls back to default columns.
            .MappingName = "crmp_user"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With c(1)
            .HeaderText = g_Local.GetText("_#0312", "Actif")
            .MappingName = "actif"
            .Width = 30
        End With

        With c(2)
            .HeaderText = g_Local.GetText("_#0220", "Environnement")
            .MappingName = "lib_env"
            .Width = 140
        End With

        With c(3)
            .HeaderText = g_Local.GetText("_#0313", "ID")
            .MappingName = "id_user"
            .Width = 40
        End With

        With c(4)
            .HeaderText = g_Local.GetText("_#0314", "Login")
            .MappingName = "login"
            .Width = 90
        End With

        With c(5)
            .HeaderText = g_Local.GetText("_#0315", "Nom")
            .MappingName = "nom"
            .Width = 120
        End With

        With c(6)
            .HeaderText = g_Local.GetText("_#0316", "Prenom")
            .MappingName = "prenom"
            .Width = 90
        End With


    End Sub

    '*-----------------------------------------------------------------------------------------
    '* User_ChargerListe - Charge la liste des users dans la Datagrid
    '*-----------------------------------------------------------------------------------------
    Public Function User_ChargerListe() As Boolean

        Dim oAppUser As New AppLayer.claAppUser(_oBag)
        ' On a failed fill the grid keeps its previous view and the caller gets False.
        If Not oAppUser.Fill_Liste_User(ds_ListeUser) Then
            Return False
        End If

        dv_ListeUser = New DataView
        dv_ListeUser.Table = ds_ListeUser.crmp_user

        ' An empty filter shows every user; otherwise only rows with actif True are visible, so a
        ' user made inactive disappears after a reload.
        If chk_filtre_voir_inactif.Checked Then
            dv_ListeUser.RowFilter = ""
        Else
            dv_ListeUser.RowFilter = " actif = True"
        End If

        ' Because the view is bound directly with an empty DataMember, the grid's current row
        ' index addresses rows of dv_ListeUser, which User_Modifier relies on.
        gri_ListeUser.DataSource = dv_ListeUser
        gri_ListeUser.DataMember = ""

        Return True

    End Function

#End Region

#Region " Events "

    '*-----------------------------------------------------------------------------------------
    '* Filtre - Rafraichir la grid suivant filtre de voir les inactifs ou pas
    '*-----------------------------------------------------------------------------------------
    Private Sub chk_filtre_voir_inactif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_filtre_voir_inactif.CheckedChanged

        ' The whole list is fetched again rather than only refiltered. A failed reload is ignored
        ' here, and the grid keeps its last view.
        User_ChargerListe()

    End Sub

    '*-----------------------------------------------------------------------------------------
    '* User_FormatterCellules - Applique le formatage des lignes de la grille
    '*-----------------------------------------------------------------------------------------
    Private Sub User_FormatterCellules(ByVal sender As System.Object, ByVal e As VSFormatCellEventArgs)
        ' Called for the cells of every column; the row colouring itself is done by the grid.
        gri_ListeUser.SetRowBrushes(e)
    End Sub

    '*-----------------------------------------------------------------------------------------
    '* User_Nouveau - Créé un nouvel utilisateur
    '*-----------------------------------------------------------------------------------------
    Private Function User_Nouveau() As Boolean

        Dim f As New frmAdminUserSaisie

        With f
            .StartPosition = FormStartPosition.CenterParent
            ' Creation mode gets an empty login, and the list is reloaded only when the dialog
            ' ends with OK. The dialog is disposed on every path. Returns False only when that
            ' reload fails; a failed configuration still returns True.
            If .Formulaire_Configurer(_oBag, eModeSaisie.Creation, "") Then
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    If Not User_ChargerListe() Then
                        .Dispose()
                        Return False
                    End If
                End If
            End If
            .Dispose()
        End With

        Return True

    End Function

    '*-----------------------------------------------------------------------------------------
    '* User_Modifier - Modifie l'utilisateur
    '*-----------------------------------------------------------------------------------------
    Private Function User_Modifier() As Boolean

        Dim oRow As DataRowView
        Dim f As New frmAdminUserSaisie
        Dim i_LineNo As Integer
        Dim i_IdUser As Object

        ' -1 means there is no current row, as with an empty grid; the dialog created above is
        ' disposed before leaving.
        If gri_ListeUser.CurrentRowIndex = -1 Then
            f.Dispose()
            Return False
        End If
        oRow = dv_ListeUser.Item(gri_ListeUser.CurrentRowIndex)

        Dim oUser As StorageArea.dsUser1.crmp_userRow = CType(oRow.Row, StorageArea.dsUser1.crmp_userRow)
        ' The selection is restored by id_user after the list is reloaded.
        i_IdUser = oRow("id_user")

        With f
            .StartPosition = FormStartPosition.CenterParent
            ' Modification mode identifies the user by login.
            If .Formulaire_Configurer(_oBag, eModeSaisie.Modification, oUser.login) Then
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    If Not User_ChargerListe() Then
                        .Dispose()
                        Return False
                    Else
                        ' The id is compared as a string. A result of -1, for example when the
                        ' edited user is now inactive and hidden by the filter, leaves the
                        ' selection unchanged.
                        i_LineNo = DataviewTools.Find_Exactly(dv_ListeUser, "id_user", CStr(i_IdUser))
                        If i_LineNo > -1 Then gri_ListeUser.Select(i_LineNo)
                    End If
                End If
            End If
            .Dispose()
        End With

        Return True

    End Function

    Private Function Debute_Administration_Users() As Boolean

        ' Progress is reported through RafraichirFenetreProgression, which is wired before the
        ' start call so that updates during the start reach the window.
        _AppSynchro = New AppLayer.claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression

        ' The window is shown modeless before the start so it stays visible while the session
        ' opens. On success it is not closed here; Termine_Administration_Users reuses it.
        _frmSynchro = New frmSynchro
        With _frmSynchro
            .Text = g_Local.GetText("_#0418", "Progression de la synchronisation")
            .Formulaire_Configurer()
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With

        ' On failure the window is closed and disposed, and False makes Formulaire_Configurer
        ' close the form without ending a session.
        If Not _AppSynchro.Debute_Administration_Users Then
            _frmSynchro.Close()
            _frmSynchro.Dispose()
            Me.Refresh()
            Return False
        End If
        Me.Refresh()
        Return True

    End Function

    Private Sub Termine_Administration_Users()

        ' Catches a call made after the session was already ended or never started: the message is
        ' shown and nothing else happens.
        If _AppSynchro Is Nothing Then
            MsgBox("Internal error : _AppSynchro n'est pas initialisé.")
            Exit Sub
        End If

        ' Show the progress window again while the session is being closed, a new one if it was closed with the
        ' application (Application.Exit closes it first): the session is ended all the same.
        If _frmSynchro.IsDisposed Then _frmSynchro = New frmSynchro
        _frmSynchro.Show()

        _AppSynchro.Termine_Administration_Users()
        ' Repaints the form once the session end has returned, before the progress window is
        ' removed.
        Me.Refresh()

        With _frmSynchro
            .Close()
            .Dispose()
        End With

        ' Clearing the reference stops f_Rafraichir_Fenetre_Progression from touching the disposed
        ' window, and any later call here shows the internal error message.
        _AppSynchro = Nothing

    End Sub

    Private Sub f_Rafraichir_Fenetre_Progression()

        ' Ignores progress events that arrive while no session object exists.
        If _AppSynchro Is Nothing Then Exit Sub

        With _frmSynchro
            ' The three values are copied first, and ModifieEtatProgression then applies them to
            ' the window, so that call must stay last.
            .TitreProgression = _AppSynchro.BasesProgression
            .PourcentageProgression = _AppSynchro.PourcentageProgression
            .EtatProgression = _AppSynchro.EtatProgression

            .ModifieEtatProgression()

        End With


    End Sub

    '*-----------------------------------------------------------------------------------------
    ' OnKeyDown - Si l'user presse Escape alors on ferme la form
    '*-----------------------------------------------------------------------------------------
    Protected Overloads Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Closing goes through OnClosing, so Escape ends the session just like the Terminer
        ' button.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If

    End Sub

#Region " Events grille "

    '*-----------------------------------------------------------------------------------------
    '* gri_ListeUser_DoubleClick - Double clique => afficher le formulaire de saisie en modif
    '*-----------------------------------------------------------------------------------------
    Private Sub gri_ListeUser_DoubleClick(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeUser.DoubleClick
        ' Uses the grid's current row, as the Modifier button does; the cell position in the event
        ' arguments is not read.
        User_Modifier()
    End Sub

#End Region

#Region " Events toolstrip "

    Private Sub btn_ts_AdminUser_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AdminUser_Nouveau.Click
        ' The return value is ignored; a failed reload leaves the previous list on screen.
        User_Nouveau()
    End Sub

    Private Sub btn_ts_AdminUser_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AdminUser_Modifier.Click
        User_Modifier()
    End Sub

#End Region

    '*-----------------------------------------------------------------------------------------
    '* btn_Terminer_Click - Ferme simplement le formulaire
    '*-----------------------------------------------------------------------------------------
    Private Sub btn_Terminer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Terminer.Click
        ' Closing triggers OnClosing, which ends the administration session when it was started.
        Me.Close()
    End Sub

#End Region

End Class
