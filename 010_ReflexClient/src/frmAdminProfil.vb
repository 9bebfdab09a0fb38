' Windows Form for administering user profiles: a read-only grid lists the profiles and new or
' existing ones are edited in a frmAdminProfilSaisie dialog. After construction,
' Formulaire_Configurer must be called with the bag. It localizes the texts, builds the grid,
' opens an administration session through claAppSynchro while a progress window is shown, and then
' loads the list. Progress events from that session are copied into the window. Closing the form
' ends the session only if it was started. Each dialog closed with OK refills the list, and an
' edit also reselects the profile by its id.
Imports CalreVo.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Public Class frmAdminProfil

    ''' <summary>
    ''' Stays Nothing until Formulaire_Configurer runs; it is passed on to claAppSynchro and to each
    ''' entry dialog.
    ''' </summary>
    Private _oBag As claBag
    Public ds_ListeProfil As New dsProfil1
    ''' <summary>
    ''' A new DataView replaces this on every reload, so the grid is rebound each time.
    ''' </summary>
    Public _dvListeProfil As New DataView
    ''' <summary>
    ''' OnClosing ends the session only while this is True.
    ''' </summary>
    Private _Debute_Administration_Profil_OK As Boolean

#Region "           Construction"

    Public Sub New()
        MyBase.New()

        'L'appel est requis par le concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()
 
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        If _Debute_Administration_Profil_OK Then
            Termine_Administration_Profils()
        End If

    End Sub

    Public Sub Formulaire_Initialiser()

    End Sub

    ''' <summary>
    ''' Returns False and closes the form if the session cannot start. Returns False but leaves the
    ''' form open if the list fails to load; the session then stays started, so closing the form
    ''' still ends it.
    ''' </summary>
    Public Function Formulaire_Configurer(ByRef p_Bag As claBag) As Boolean

        _oBag = p_Bag

        _Debute_Administration_Profil_OK = True

        Formulaire_Localiser()

        Profils_InitGrille()

        If Not Debute_Administration_Profils() Then
            ' Cleared before Close so OnClosing does not try to end a session that never started.
            _Debute_Administration_Profil_OK = False
            Me.Close()
            Return False
        End If

        If Not Profil_ChargerListe() Then 
            Return False
        End If

        Return True

    End Function

    Private Sub Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#1096", "Administration des profils utilisateurs")
        btn_Terminer.Text = g_Local.GetText("_#0409", "Terminer")
        btn_ts_AdminProfil_Modifier.Text = g_Local.GetText("_#0605", "Modifier")
        btn_ts_AdminProfil_Nouveau.Text = g_Local.GetText("_#1097", "Nouveau")

        chk_filtre_voir_inactif.LabelText = g_Local.GetText("_#1193", "Voir les profils non actifs")

    End Sub

    Public Sub Profils_InitGrille()

        Dim dts_vue As New System.Windows.Forms.DataGridTableStyle
        ' Indices run 0 to 3; only 1 to 3 are built and used.
        Dim col(3) As VSDataGridTextBoxColumn
        Dim i As Integer

        For i = 1 To 3
            col(i) = New VSDataGridTextBoxColumn(i)
            AddHandler col(i).CellFormat, AddressOf Profil_FormatterCellules
        Next

        col(1).ColumnType = eTextBoxColumnType.Boolean

        lbl_ts_AdminProfil_Titre.Text = g_Local.GetText("_#1098", "Liste des profils")

        ' The mapping name matches the table behind the DataView bound in Profil_ChargerListe, so
        ' this style applies to that view.
        gri_ListeProfil.TableStyles.Add(dts_vue)

        With dts_vue

            .GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {col(1), _
            col(2), col(3)})

            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmp_profil"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True

        End With

        With col(1)
            .HeaderText = g_Local.GetText("_#0312", "Actif")
            .MappingName = "actif"
            .Width = 30
        End With

        With col(2)
            .HeaderText = g_Local.GetText("_#0313", "ID")
            .MappingName = "id_profil"
            .Width = 40
        End With

        With col(3)
            .HeaderText = g_Local.GetText("_#1099", "Nom Profil")
            .MappingName = "lib_profil"
            .Width = 90
            .Autosize = True
        End With

        gri_ListeProfil.CalcAutosize()

    End Sub

    Public Function Profil_ChargerListe() As Boolean

        Dim AppProfil As New claAppProfil

        ' On failure the current view and grid binding are left untouched.
        If Not AppProfil.Fill_Liste_Profil(ds_ListeProfil, False) Then
            Return False
        End If

        ' The view is rebuilt after each fill. With the checkbox unchecked, only rows whose actif
        ' is True are shown; with it checked, the empty filter shows all rows.
        _dvListeProfil = New DataView()
        _dvListeProfil.Table = ds_ListeProfil.crmp_profil

        If chk_filtre_voir_inactif.Checked Then
            _dvListeProfil.RowFilter = ""
        Else
            _dvListeProfil.RowFilter = " actif = True"
        End If

        gri_ListeProfil.DataSource = _dvListeProfil
        ' An empty DataMember binds the grid directly to the view rather than to a member of it.
        gri_ListeProfil.DataMember = ""

        Return True

    End Function

    Private Sub Profil_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        ' Called for every cell of all three columns so the grid can choose the row brushes.
        gri_ListeProfil.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' Returns False only when the reload after an OK fails. The dialog is disposed on every path.
    ''' It is opened in creation mode with -1 as the id and is not shown if its configuration fails.
    ''' </summary>
    Private Function Profil_Nouveau() As Boolean

        Dim foSai As New frmAdminProfilSaisie

        With foSai

            .StartPosition = FormStartPosition.CenterParent

            If .Formulaire_Configurer(_oBag, eModeSaisie.Creation, -1) Then

                If .ShowDialog() = DialogResult.OK Then
                    If Not Profil_ChargerListe() Then
                        .Dispose()
                        Return False
                    End If

                End If

            End If

            .Dispose()

        End With

        Return True

    End Function

    Private Function Profil_Modifier() As Boolean

        Dim foSai As New frmAdminProfilSaisie
        Dim drv As DataRowView
        Dim dr As dsProfil1.crmp_profilRow
        Dim lnumindex As Integer
        Dim lidProfil As Object

        ' With no current row, nothing is edited.
        If gri_ListeProfil.CurrentRowIndex = -1 Then
            Return False
        End If

        ' The grid index points into the view, after filtering and sorting, so the row is taken
        ' from the view and not from the table.
        drv = _dvListeProfil.Item(gri_ListeProfil.CurrentRowIndex())
        dr = CType(drv.Row(), dsProfil1.crmp_profilRow)
        ' The selection is restored by id_profil.
        lidProfil = drv("id_profil")

        With foSai

            .StartPosition = FormStartPosition.CenterParent

            If .Formulaire_Configurer(_oBag, eModeSaisie.Modification, dr.id_profil) Then

                If .ShowDialog() = DialogResult.OK Then
                    If Not Profil_ChargerListe() Then
                        .Dispose()
                        Return False
                    End If
                    ' The reload builds a new view, so the old index may be stale. For example, if
                    ' the profile was made inactive while the checkbox is unchecked, it is
                    ' filtered out, the search returns -1 and nothing is selected.
                    lnumindex = DataviewTools.Find_Exactly(_dvListeProfil, "id_profil", CStr(lidProfil))
                    If lnumindex > -1 Then gri_ListeProfil.Select(lnumindex)
                End If

            End If

            .Dispose()

        End With

        Return True

    End Function
#End Region

    Private WithEvents _AppSynchro As claAppSynchro
    Private _frmSynchro As frmSynchro

    Private Function Debute_Administration_Profils() As Boolean

        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        ' Progress events from the session are routed to f_Rafraichir_Fenetre_Progression.
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression

        ' The window is shown before the session starts so its progress events have somewhere to
        ' appear. On failure it is closed and disposed; on success it stays as it is until
        ' Termine_Administration_Profils reuses it.
        _frmSynchro = New frmSynchro

        With _frmSynchro
            .Text = g_Local.GetText("_#0418", "Progression de la synchronisation")
            .Formulaire_Configurer()
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With

        If Not _AppSynchro.Debute_Administration_Profils() Then
            With _frmSynchro
                .Close()
                .Dispose()
            End With
            Me.Refresh()
            Return False
        End If

        Me.Refresh()
        Return True

    End Function

    ''' <summary>
    ''' Ends the session opened by Debute_Administration_Profils and reports its progress in the
    ''' same window.
    ''' </summary>
    Private Sub Termine_Administration_Profils()

        If _AppSynchro Is Nothing Then
            MsgBox("Internal error : _AppSynchro n'est pas initialisé.")
            Exit Sub
        End If

        ' Shown again so the end of the session reports progress in the same window, unless it was closed with
        ' the application (Application.Exit closes it first): the session is ended all the same.
        If _frmSynchro.IsDisposed Then _frmSynchro = New frmSynchro
        _frmSynchro.Show()

        _AppSynchro.Termine_Administration_Profils()

        Me.Refresh()

        With _frmSynchro
            .Close()
            .Dispose()
        End With


        ' Cleared so that any later progress event returns early in
        ' f_Rafraichir_Fenetre_Progression.
        _AppSynchro = Nothing

    End Sub

    ''' <summary>
    ''' Copies the session's title, percentage and state into the window, then calls
    ''' ModifieEtatProgression. It does nothing once the session has been cleared.
    ''' </summary>
    Private Sub f_Rafraichir_Fenetre_Progression()

        If _AppSynchro Is Nothing Then
            Exit Sub
        End If

        With _frmSynchro
            .TitreProgression = _AppSynchro.BasesProgression
            .PourcentageProgression = _AppSynchro.PourcentageProgression
            .EtatProgression = _AppSynchro.EtatProgression

            .ModifieEtatProgression()
        End With

    End Sub

    Private Sub chk_filtre_voir_inactif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_filtre_voir_inactif.CheckedChanged
        ' Toggling the filter refills the dataset and rebuilds the view, instead of only changing
        ' RowFilter.
        Profil_ChargerListe()
    End Sub

    Private Sub btn_ts_AdminProfil_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AdminProfil_Nouveau.Click
        Profil_Nouveau()
    End Sub

    Private Sub btn_ts_AdminProfil_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AdminProfil_Modifier.Click
        Profil_Modifier()
    End Sub

    Private Sub btn_Terminer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Terminer.Click
        Me.Close()
    End Sub

    Private Sub gri_ListeProfil_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeProfil.DoubleClick
        ' A double-click does the same as the Modifier button.
        Profil_Modifier()
    End Sub

End Class
