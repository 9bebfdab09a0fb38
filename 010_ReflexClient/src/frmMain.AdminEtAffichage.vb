' Handles the main window's notes-list grid and filter events, opens the four administration
' dialogs, and switches the main tab control between screens. Each ChangementAffichage_ method
' follows the same sequence. It exits if the target screen is already shown or a switch is under
' way. It sets _EcranCourant to ECRAN_CHANGEMENT and sets the _Contexte_TableListe and
' _Contexte_TypeCube context. It refills the list, rebuilds ongr_Main's pages, and calls
' ChangementAffichage_Init to clear every check mark and context toolbar. Then it checks its own
' menu item and button and sets the final screen. The Admin_ methods disable the main form, show a
' modal dialog configured from _oBag, and reload data once it closes.
#Region "Imports"
Imports CalreVo.Kernel
Imports CalreVo.Composants
Imports CalreVo.Outlook
Imports CalreVo.Application.Controles
Imports CalreVo.Controls
Imports Microsoft.Win32
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
#End Region

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

#Region "gri_ListeNotes evènements"
	''' <summary>
	''' Builds the grid's tooltip from the clicked cell. A DBNull cell leaves the tooltip as it was.
	''' Column index 4 holds an eSchemaTable value that is turned into a localized object-type
	''' label, while any other column shows its own text. The two double-click hints are always
	''' appended, so an unmapped table value still gives a tooltip: an empty first line, a blank
	''' line, then the hints.
	''' </summary>
	Private Sub gri_ListeNotes_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeNotes.LeftClick

        Dim l_TextInfo As String = ""

        'tooltip Liste Notes ==========================
        If IsDBNull(gri_ListeNotes.Item(e.Row, e.Column)) = False Then
            ' Only this column is translated. Comparing its value against eSchemaTable members
            ' relies on the cell holding the numeric table code rather than display text.
            If e.Column = 4 Then
                Select Case gri_ListeNotes.Item(e.Row, e.Column)
                    Case eSchemaTable.crmd_action
                        l_TextInfo = g_Local.GetText("_#0252", "Action")
                    Case eSchemaTable.crmd_societe
                        l_TextInfo = g_Local.GetText("_#0026", "Société")
                    Case eSchemaTable.crmd_contact
                        l_TextInfo = g_Local.GetText("_#0041", "Contact")
                    Case eSchemaTable.crmd_groupe
                        l_TextInfo = g_Local.GetText("_#0016", "Groupe")
                    Case eSchemaTable.crmd_etablissement
                        l_TextInfo = g_Local.GetText("_#0047", "Etablissement")
                    Case eSchemaTable.crmd_opport_info
                        l_TextInfo = g_Local.GetText("_#0125", "Opportunité")

                    ' Any other table code, such as crmd_memo, gets no label. The hint lines below
                    ' are still shown.
                    Case Else
                        l_TextInfo = ""
                End Select
            Else
                ' The IsDBNull test above keeps CStr from being handed a null cell here.
                l_TextInfo = CStr(gri_ListeNotes.Item(e.Row, e.Column))
            End If

            ' Layout is the cell info, one blank line, then one hint per line, all joined with
            ' CrLf.
            _ToolTip.SetToolTip(gri_ListeNotes, l_TextInfo & _
            ControlChars.CrLf & ControlChars.CrLf & _
            g_Local.GetText("_#1168", "Double-cliquez dans la colonne 'Objet concerné' pour ouvrir l'objet auquel la note est rattachée.") & ControlChars.CrLf & _
            g_Local.GetText("_#1169", "Double-cliquez sur n'importe quelle autre colonne pour ouvrir directement la note."))
        Else
            'rien
        End If
    End Sub
#End Region

#Region "chk_nom_des_boutons"
    ' " m¨ thode g¨ n¨ rique rafraichissant le formulaire lorsque les filtres sont entr¨ s
	Private Sub chk_ListeNotes_Filtre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
	Handles chk_ListeNotes_Filtre_Societe.CheckedChanged, chk_ListeNotes_Filtre_Contact.CheckedChanged, _
	chk_ListeNotes_Filtre_Opport.CheckedChanged, chk_ListeNotes_Filtre_Groupe.CheckedChanged, _
	chk_ListeNotes_Filtre_Action.CheckedChanged, chk_ListeNotes_Filtre_AvecPJ.CheckedChanged
		' Setting these boxes while the form is being built also raises CheckedChanged. The
		' _FormulaireCharge test keeps those early events from triggering a refilter of a list
		' that is not ready yet.
		If _FormulaireCharge Then ListeNotes_Filtrer_Liste()
	End Sub
#End Region

#Region "cbo_nom_des_combos"
	''' <summary>
	''' Same guard as the check boxes: the category and creator combos refilter the notes only once
	''' the form is loaded.
	''' </summary>
	Private Sub cbo_ListeNotes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_ListeNotes_Categorie.SelectedIndexChanged, cbo_ListeNotes_CreerPar.SelectedIndexChanged
		If _FormulaireCharge Then ListeNotes_Filtrer_Liste()
	End Sub

	''' <summary>
	''' Changing the notes view combo goes through the same filter routine rather than a separate
	''' reload.
	''' </summary>
	Private Sub cbo_VoirListeNotes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirListeNotes.SelectedIndexChanged
		If _FormulaireCharge Then ListeNotes_Filtrer_Liste()
	End Sub
#End Region

    ''' <summary>
    ''' Unchecks the other three admin buttons, but not its own, so the parameters button stays
    ''' checked while its dialog is open. Open detail windows are closed first so that nothing edits
    ''' data the dialog may change.
    ''' </summary>
    Public Sub Admin_Parametrage()

        ts_btn_Admin_Profil.Checked = False
        ts_btn_Admin_User.Checked = False
        ts_btn_Admin_Meta.Checked = False

        Application_Fermer_Fenetres_Detail(Nothing)

        ' Disabling the form covers the time spent in Formulaire_Configurer too, not only the
        ' modal ShowDialog.
        Me.Enabled = False
        Dim l_Fmr As New frmAdminParam()
        With l_Fmr
            .StartPosition = FormStartPosition.CenterScreen
            ' When Formulaire_Configurer returns False, the dialog is never shown and no reload
            ' happens. The form is still re-enabled at the end of the method.
            If .Formulaire_Configurer(_oBag) Then
                .ShowDialog()
                ' The form is re-enabled before the reload, so the reload runs against an enabled
                ' window. The later Me.Enabled = True covers the path where configuration failed.
                Me.Enabled = True
                Application_Recharger_apres_synchro()
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly whether or not it was shown.
            .Dispose()
        End With
        l_Fmr = Nothing
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Same sequence as Admin_Parametrage with the users dialog. Here the users button is the one
    ''' left in its current state.
    ''' </summary>
    Public Sub Admin_Utilisateurs()

        ts_btn_Admin_Profil.Checked = False
        ts_btn_Admin_Param.Checked = False
        ts_btn_Admin_Meta.Checked = False

        Application_Fermer_Fenetres_Detail(Nothing)

        Me.Enabled = False
        Dim l_Fmr As New frmAdminUser
        With l_Fmr
            .StartPosition = FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag) Then
                .ShowDialog()
                Me.Enabled = True
                Application_Recharger_apres_synchro()
            End If
            .Dispose()
        End With
        l_Fmr = Nothing

        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Same sequence as Admin_Parametrage with the profiles dialog. Here the profiles button is the
    ''' one left untouched.
    ''' </summary>
    Public Sub Admin_Profils()

        ts_btn_Admin_User.Checked = False
        ts_btn_Admin_Param.Checked = False
        ts_btn_Admin_Meta.Checked = False

        Application_Fermer_Fenetres_Detail(Nothing)

        Me.Enabled = False
        Dim l_Fmr As New frmAdminProfil
        With l_Fmr
            .StartPosition = FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag) Then
                .ShowDialog()
                Me.Enabled = True
                Application_Recharger_apres_synchro()
            End If
            .Dispose()
        End With
        l_Fmr = Nothing

        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Same sequence as the other admin dialogs, plus a forced synchronisation when the metadata
    ''' dialog reports a structural change.
    ''' </summary>
    Public Sub Admin_Metadonnees()

        ts_btn_Admin_Profil.Checked = False
        ts_btn_Admin_User.Checked = False
        ts_btn_Admin_Param.Checked = False

        Application_Fermer_Fenetres_Detail(Nothing)

        Me.Enabled = False
        Dim l_Fmr As New frmAdminMeta
        With l_Fmr
            .StartPosition = FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag) Then
                .ShowDialog()
                Me.Enabled = True
                Application_Recharger_apres_synchro()

                ' The flag is read after the dialog has closed and the data has been reloaded, but
                ' before Dispose. The user is informed first, then the interactive synchronisation
                ' starts while the main form is still disabled.
                If ._Flag_Synchro_Necessaire Then
                    Dim l_Titre, l_Msg As String
                    l_Titre = g_Local.GetText("_#0298", "Modification d'un champ")
                    l_Msg = g_Local.GetText("_#1028", "La modification de structure des metas data impose une synchronisation de votre poste")
                    MsgBox(l_Msg, MsgBoxStyle.Information, l_Titre)

                    Synchro_Lancement_Interactif(False, False, False)

                End If
            End If
            .Dispose()
        End With
        l_Fmr = Nothing

        Me.Enabled = True
    End Sub

#Region "ChangeAffichage"

    ''' <summary>
    ''' Resets every navigation menu item and toolbar button to unchecked and hides every context
    ''' toolbar. Callers then check and show only their own, so this call must come before those
    ''' assignments or it would undo them.
    ''' </summary>
    Private Sub ChangementAffichage_Init()
        mnu_AllerAccueil.Checked = False
        mnu_AllerContact.Checked = False
        mnu_AllerSocietes.Checked = False
        mnu_AllerGroupes.Checked = False
        mnu_AllerOpportunites.Checked = False
        mnu_AllerActions.Checked = False
        mnu_AllerPartenaires.Checked = False
        mnu_AllerConcurrents.Checked = False
        mnu_AllerFournisseurs.Checked = False
        mnu_AllerNotes.Checked = False
        Dim i As Integer
        ' Both cube loops take their bound from ts_btn_Cube. Entries left as Nothing are skipped,
        ' so cube slots without a menu item or button are allowed.
        For i = 0 To ts_btn_Cube.Length - 1
            If Not mnu_Aller_Cube(i) Is Nothing Then _
                mnu_Aller_Cube(i).Checked = False
        Next
        ts_btn_Accueil.Checked = False
        ts_btn_ListeContact.Checked = False
        ts_btn_ListeSocietes.Checked = False
        ts_btn_ListeGroupes.Checked = False
        ts_btn_ListeOpportunites.Checked = False
        ts_btn_ListeActions.Checked = False
        ts_btn_ListePartenaires.Checked = False
        ts_btn_ListeConcurrents.Checked = False
        ts_btn_ListeFournisseurs.Checked = False
        ts_btn_Admin_User.Checked = False
        ts_btn_Admin_Param.Checked = False
        ts_btn_Admin_Meta.Checked = False
        ts_btn_Admin_Profil.Checked = False
        ts_btn_ListeNotes.Checked = False
        For i = 0 To ts_btn_Cube.Length - 1
            If Not ts_btn_Cube(i) Is Nothing Then _
                ts_btn_Cube(i).Checked = False
        Next

        ' Only the calling screen makes its own context toolbar visible again afterwards, so at
        ' most one of these is shown at a time.
        mnut_Contacts.Visible = False
        mnut_Societes.Visible = False
        mnut_Groupes.Visible = False
        mnut_Opportunites.Visible = False
        mnut_Actions.Visible = False
        mnut_Partenaires.Visible = False
        mnut_Concurrents.Visible = False
        mnut_Fournisseurs.Visible = False
        mnut_Memo.Visible = False
        mnut_Cube.Visible = False
        mnut_Notes.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the tab control and the Go To menu altogether and turns the print buttons off, rather
    ''' than rebuilding tab pages as the list screens do.
    ''' </summary>
    Private Sub ChangementAffichage_Admin()
        If _EcranCourant = ECRAN_ADMIN Then Exit Sub
        ' ECRAN_CHANGEMENT acts as a re-entry lock. Tab, selection or filter events raised during
        ' a switch that call back into a ChangementAffichage_ method stop at this test.
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        ' The context is reset to general with no cube, so code reading these fields does not see
        ' the previous screen's table.
        _EcranCourant = ECRAN_CHANGEMENT
        _Contexte_TableListe = eSchemaTable.general
        _Contexte_TypeCube = eTypeCube.NULL

        ongr_Main.Visible = False
        mnu_AllerA.Visible = False
        mnu_sep_Affichage_1.Visible = False
        Impression_Activer_Boutons(False)
        ChangementAffichage_Init()

        '=================================================
        _EcranCourant = ECRAN_ADMIN

        ' The status bar is refreshed after the final screen is set, so it describes the new
        ' screen and not ECRAN_CHANGEMENT.
        Formulaire_Rafraichir_Bar_Statut()

    End Sub
    ''' <summary>
    ''' Shows the home screen. With the CRM access option, the home and notes pages are added and
    ''' home is selected. Without it, only the notes page is added and selected.
    ''' </summary>
    Private Sub ChangementAffichage_Accueil()
        If _EcranCourant = ECRAN_ACCUEIL Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        _Contexte_TableListe = eSchemaTable.general
        _Contexte_TypeCube = eTypeCube.NULL

        ChangementAffichage_Init()

        'ON LIMITE LA CONSOMMATION DE RESSOURCES SI L'ON A PAS LES DROIT D'ACCES AU CRM
        With ongr_Main
            ' SuspendLayout/ResumeLayout wrap the page rebuild so that clearing and re-adding
            ' pages does not lay out the control after every step.
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            If g_WinUser.Option_CRM_Acceder Then .TabPages.Add(ong_Accueil)
            .TabPages.Add(ong_Notes)
            If g_WinUser.Option_CRM_Acceder Then .SelectedTab = ong_Accueil Else .SelectedTab = ong_Notes
            .ResumeLayout()
        End With

        mnu_AllerAccueil.Checked = True
        mnut_Memo.Visible = True

        ' agencement de la grille des actions afin de conserver la largeur des colonnes lors du changement d'onglet
        gri_ListeAction_EnCours.CalcAutosize()
        gri_ListeAction_AFaire.CalcAutosize()

        ' Printing is available on the home screen, unlike the admin and cube screens, which turn
        ' it off.
        Impression_Activer_Boutons(True)

        '=================================================
        _EcranCourant = ECRAN_ACCUEIL

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_Accueil.Checked = True
    End Sub
    ''' <summary>
    ''' Has no test for already being on the home screen, so it always runs. It always adds both the
    ''' home and notes pages regardless of the CRM access option, and always selects the notes page.
    ''' This makes it usable to jump to the notes while already on home.
    ''' </summary>
    Private Sub ChangementAffichage_Accueil_News()

        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        _Contexte_TableListe = eSchemaTable.general
        _Contexte_TypeCube = eTypeCube.NULL

        'ON LIMITE LA CONSOMMATION DE RESSOURCES SI L'ON A PAS LES DROIT D'ACCES AU CRM
        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_Accueil)
            .TabPages.Add(ong_Notes)
            .SelectedTab = ong_Notes
            .ResumeLayout()
        End With

        ' Here Init runs after the pages are rebuilt, whereas ChangementAffichage_Accueil runs it
        ' before. Either order works because Init touches only menus and toolbar buttons.
        ChangementAffichage_Init()

        mnu_AllerAccueil.Checked = True
        mnut_Memo.Visible = True

        Impression_Activer_Boutons(True)

        '=================================================
        _EcranCourant = ECRAN_ACCUEIL

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_Accueil.Checked = True
    End Sub
    ''' <summary>
    ''' Shows the contacts list. The list is filtered while the state is still ECRAN_CHANGEMENT, so
    ''' grid events raised by the refill cannot start another switch.
    ''' </summary>
    Private Sub ChangementAffichage_Contacts()
        If _EcranCourant = ECRAN_CONTACTS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT

        Contact_Filtrer_Liste()

        _Contexte_TypeCube = eTypeCube.NULL
        _Contexte_TableListe = eSchemaTable.crmd_contact
        lbl_ts_ListeParam.Text = g_Local.GetText("_#1320", "Listes des contacts")

        ' activation des param¨ tres de tri
        ListeParam_Recharger_Liste_Fichiers()

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeContact)
            .TabPages.Add(ong_ListeParam)
            .SelectedTab = ong_ListeContact
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerContact.Checked = True
        mnut_Contacts.Visible = True

        Impression_Activer_Boutons(True)

        ' Selects the first row so the grid has a current row as soon as the screen appears.
        gri_ListeContact.Select(0)

        '=================================================
        _EcranCourant = ECRAN_CONTACTS

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListeContact.Checked = True
    End Sub
    ''' <summary>
    ''' The companies tab and grid (ong_ListeSocietes, gri_ListeSociete) are shared by the
    ''' companies, partners, competitors and suppliers screens. Each one rewrites the tab text and
    ''' caption and passes its own screen constant to the filter and grid layout routines. Only this
    ''' screen sets _Contexte_TableListe to crmd_societe and adds the list-settings page; the other
    ''' three use general and show no settings page.
    ''' </summary>
    Private Sub ChangementAffichage_Societes()
        If _EcranCourant = ECRAN_SOCIETES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT

        ong_ListeSocietes.Text = g_Local.GetText("_#0120", "Sociétés")
        gri_ListeSociete.CaptionText = g_Local.GetText("_#0013", "Liste des sociétés")

        Formulaire_Agencer_Filtres(ECRAN_SOCIETES)
        Societe_AgencerGrille(ECRAN_SOCIETES)
        Societe_Filtrer_Liste(ECRAN_SOCIETES)

        _Contexte_TypeCube = eTypeCube.NULL
        _Contexte_TableListe = eSchemaTable.crmd_societe

        ' activation des param¨ tres de tri
        lbl_ts_ListeParam.Text = g_Local.GetText("_#0613", "Listes des sociétés")
        ListeParam_Recharger_Liste_Fichiers()

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeSocietes)
            .TabPages.Add(ong_ListeParam)
            .SelectedTab = ong_ListeSocietes
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerSocietes.Checked = True
        mnut_Societes.Visible = True

        Impression_Activer_Boutons(True)

        ' New company is disabled only when none of the three entry rights is granted. For
        ' example, suspect False, prospect True and client False gives True And False And True =
        ' False, so the Else branch enables it. VB's And does not short-circuit, so all three
        ' TestRegistre calls always run.
        If (Not g_AppProfil.TestRegistre("autorisation_saisie_suspect") And _
                Not g_AppProfil.TestRegistre("autorisation_saisie_prospect") And _
                    Not g_AppProfil.TestRegistre("autorisation_saisie_client")) Then
            ' These buttons are shared with the partner, competitor and supplier screens, so each
            ' screen recomputes their Enabled state on entry instead of relying on the previous
            ' value.
            btn_ts_Societes_Nouveau.Enabled = False
            mnu_NouveauSociete.Enabled = False
            pop_ts_NouveauSociete.Enabled = False
        Else
            btn_ts_Societes_Nouveau.Enabled = True
            mnu_NouveauSociete.Enabled = True
            pop_ts_NouveauSociete.Enabled = True
        End If

        gri_ListeSociete.Select(0)

        '=================================================
        _EcranCourant = ECRAN_SOCIETES

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListeSocietes.Checked = True

    End Sub
    ''' <summary>
    ''' The groups screen has no list-settings page and leaves the list context as general.
    ''' </summary>
    Private Sub ChangementAffichage_Groupes()

        If _EcranCourant = ECRAN_GROUPES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT

        Groupe_Filtrer_Liste()

        _Contexte_TableListe = eSchemaTable.general
        _Contexte_TypeCube = eTypeCube.NULL

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeGroupes)
            .SelectedTab = ong_ListeGroupes
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerGroupes.Checked = True
        mnut_Groupes.Visible = True

        Impression_Activer_Boutons(True)

        gri_ListeGroupe.Select(0)

        '=================================================
        _EcranCourant = ECRAN_GROUPES

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListeGroupes.Checked = True
    End Sub
    ''' <summary>
    ''' Shows the opportunities list with the list-settings page attached to crmd_opport_info,
    ''' following the same order as the contacts screen.
    ''' </summary>
    Private Sub ChangementAffichage_Opportunités()
        If _EcranCourant = ECRAN_OPPORTUNITES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT

        Opport_Filtrer_Liste()

        _Contexte_TypeCube = eTypeCube.NULL
        _Contexte_TableListe = eSchemaTable.crmd_opport_info
        lbl_ts_ListeParam.Text = g_Local.GetText("_#1323", "Listes des opportunités")

        ' activation des param¨ tres de tri
        ListeParam_Recharger_Liste_Fichiers()

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeOpportunites)
            .TabPages.Add(ong_ListeParam)
            .SelectedTab = ong_ListeOpportunites
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerOpportunites.Checked = True
        mnut_Opportunites.Visible = True

        Impression_Activer_Boutons(True)

        gri_ListeOpport.Select(0)

        '=================================================
        _EcranCourant = ECRAN_OPPORTUNITES

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListeOpportunites.Checked = True
    End Sub
    ''' <summary>
    ''' Shows the actions list. CalcAutosize runs once the page is in the tab control, before the
    ''' first row is selected.
    ''' </summary>
    Private Sub ChangementAffichage_Actions()
        If _EcranCourant = ECRAN_ACTIONS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT

        Action_Filtrer_Liste()

        _Contexte_TypeCube = eTypeCube.NULL
        _Contexte_TableListe = eSchemaTable.crmd_action
        lbl_ts_ListeParam.Text = g_Local.GetText("_#0614", "Listes des actions")

        ' activation des param¨ tres de tri
        ListeParam_Recharger_Liste_Fichiers()

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeActions)
            .TabPages.Add(ong_ListeParam)
            .SelectedTab = ong_ListeActions
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerActions.Checked = True
        mnut_Actions.Visible = True

        Impression_Activer_Boutons(True)

        gri_ListeAction.CalcAutosize()
        gri_ListeAction.Select(0)

        '=================================================
        _EcranCourant = ECRAN_ACTIONS

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListeActions.Checked = True
    End Sub
    ''' <summary>
    ''' Partners reuse the companies page with the ECRAN_PARTENAIRES layout and filter. The context
    ''' stays general, so no list-settings page is added.
    ''' </summary>
    Private Sub ChangementAffichage_Partenaires()
        If _EcranCourant = ECRAN_PARTENAIRES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT
        _Contexte_TableListe = eSchemaTable.general
        _Contexte_TypeCube = eTypeCube.NULL

        ong_ListeSocietes.Text = g_Local.GetText("_#0109", "Partenaires")
        gri_ListeSociete.CaptionText = g_Local.GetText("_#0121", "Liste de nos partenaires")
        Formulaire_Agencer_Filtres(ECRAN_PARTENAIRES)
        Societe_AgencerGrille(ECRAN_PARTENAIRES)
        Societe_Filtrer_Liste(ECRAN_PARTENAIRES)

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeSocietes)
            .SelectedTab = ong_ListeSocietes
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerPartenaires.Checked = True
        mnut_Partenaires.Visible = True

        Impression_Activer_Boutons(True)

        ' A single right decides both the partner menu entry and the shared new-company controls.
        If (Not g_AppProfil.TestRegistre("autorisation_saisie_partenaire")) Then
            btn_ts_Societes_Nouveau.Enabled = False
            mnu_NouveauPartenaire.Enabled = False
            mnu_NouveauSociete.Enabled = False
            pop_ts_NouveauSociete.Enabled = False
        Else
            btn_ts_Societes_Nouveau.Enabled = True
            mnu_NouveauPartenaire.Enabled = True
            mnu_NouveauSociete.Enabled = True
            pop_ts_NouveauSociete.Enabled = True
        End If

        gri_ListeSociete.CalcAutosize()
        gri_ListeSociete.Select(0)

        '=================================================
        _EcranCourant = ECRAN_PARTENAIRES

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListePartenaires.Checked = True
    End Sub
    ''' <summary>
    ''' Competitors reuse the companies page with the ECRAN_CONCURRENTS layout and filter and a
    ''' general context.
    ''' </summary>
    Private Sub ChangementAffichage_Concurrents()
        If _EcranCourant = ECRAN_CONCURRENTS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT
        _Contexte_TableListe = eSchemaTable.general
        _Contexte_TypeCube = eTypeCube.NULL

        ong_ListeSocietes.Text = g_Local.GetText("_#0111", "Concurrents")
        gri_ListeSociete.CaptionText = g_Local.GetText("_#0122", "Liste de nos concurrents")
        Formulaire_Agencer_Filtres(ECRAN_CONCURRENTS)
        Societe_AgencerGrille(ECRAN_CONCURRENTS)
        Societe_Filtrer_Liste(ECRAN_CONCURRENTS)

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeSocietes)
            .SelectedTab = ong_ListeSocietes
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerConcurrents.Checked = True
        mnut_Concurrents.Visible = True

        Impression_Activer_Boutons(True)

        ' The competitor entry right gates both mnu_NouveauConcurrent and the shared new-company
        ' controls.
        If (Not g_AppProfil.TestRegistre("autorisation_saisie_concurrent")) Then
            btn_ts_Societes_Nouveau.Enabled = False
            mnu_NouveauConcurrent.Enabled = False
            mnu_NouveauSociete.Enabled = False
            pop_ts_NouveauSociete.Enabled = False
        Else
            btn_ts_Societes_Nouveau.Enabled = True
            mnu_NouveauConcurrent.Enabled = True
            mnu_NouveauSociete.Enabled = True
            pop_ts_NouveauSociete.Enabled = True
        End If

        gri_ListeSociete.CalcAutosize()
        gri_ListeSociete.Select(0)

        '=================================================
        _EcranCourant = ECRAN_CONCURRENTS

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListeConcurrents.Checked = True
    End Sub
    ''' <summary>
    ''' Suppliers reuse the companies page with the ECRAN_FOURNISSEURS layout and filter and a
    ''' general context.
    ''' </summary>
    Private Sub ChangementAffichage_fournisseurs()
        If _EcranCourant = ECRAN_FOURNISSEURS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT
        _Contexte_TableListe = eSchemaTable.general
        _Contexte_TypeCube = eTypeCube.NULL

        ong_ListeSocietes.Text = g_Local.GetText("_#0123", "Fournisseurs")
        gri_ListeSociete.CaptionText = g_Local.GetText("_#0124", "Liste de nos fournisseurs")
        Formulaire_Agencer_Filtres(ECRAN_FOURNISSEURS)
        Societe_AgencerGrille(ECRAN_FOURNISSEURS)
        Societe_Filtrer_Liste(ECRAN_FOURNISSEURS)

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeSocietes)
            .SelectedTab = ong_ListeSocietes
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerFournisseurs.Checked = True
        mnut_Fournisseurs.Visible = True

        Impression_Activer_Boutons(True)

        ' The supplier entry right gates both mnu_NouveauFournisseur and the shared new-company
        ' controls.
        If (Not g_AppProfil.TestRegistre("autorisation_saisie_fournisseur")) Then
            btn_ts_Societes_Nouveau.Enabled = False
            mnu_NouveauFournisseur.Enabled = False
            mnu_NouveauSociete.Enabled = False
            pop_ts_NouveauSociete.Enabled = False
        Else
            btn_ts_Societes_Nouveau.Enabled = True
            mnu_NouveauFournisseur.Enabled = True
            mnu_NouveauSociete.Enabled = True
            pop_ts_NouveauSociete.Enabled = True
        End If

        gri_ListeSociete.CalcAutosize()
        gri_ListeSociete.Select(0)

        '=================================================
        _EcranCourant = ECRAN_FOURNISSEURS

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_ListeFournisseurs.Checked = True
    End Sub
    ''' <summary>
    ''' Shows the notes list with its list-settings context set to crmd_memo. The grid contents are
    ''' loaded last, after the screen state is final.
    ''' </summary>
    Private Sub ChangementAffichage_Notes()
        If _EcranCourant = ECRAN_NOTES Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        '=================================================
        _EcranCourant = ECRAN_CHANGEMENT

        _Contexte_TypeCube = eTypeCube.NULL 'pas de cube associ¨ ¨  une note
        _Contexte_TableListe = eSchemaTable.crmd_memo
        ' activation des param¨ tres de tri
        lbl_ts_ListeParam.Text = g_Local.GetText("_#1187", "Listes des notes")
        ListeParam_Recharger_Liste_Fichiers()

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_ListeNotes)
            .SelectedTab = ong_ListeNotes
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        mnu_AllerNotes.Checked = True
        mnut_Notes.Visible = True

        Impression_Activer_Boutons(True)

        gri_ListeNotes.CalcAutosize()
        gri_ListeNotes.Select(0)

        '=================================================
        _EcranCourant = ECRAN_NOTES

        ts_btn_ListeNotes.Checked = True

        ' The first visit, with _AppMemo_ListeNotes still Nothing, loads the grid. Later visits
        ' only reapply the current filters to what is already loaded.
        If _AppMemo_ListeNotes Is Nothing Then
            ListeNotes_ChargerGrille()
        Else
            ListeNotes_Filtrer_Liste()
        End If

    End Sub
    ''' <summary>
    ''' Shows the analysis page for one cube type. There is no test for already being on
    ''' ECRAN_CUBES, so moving from one cube type to another goes through.
    ''' </summary>
    Private Sub ChangementAffichage_Cubes(ByVal p_TypeCube As eTypeCube)

        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        Dim l_dtCubeInfoRow As dsCubeSchema.dtCubeInfoRow
        ' Only cube types found in the licensed cube table can be shown. An unknown or unlicensed
        ' type returns here before any state changes, so _EcranCourant is never left at
        ' ECRAN_CHANGEMENT.
        l_dtCubeInfoRow = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(CShort(p_TypeCube))
        If l_dtCubeInfoRow Is Nothing Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        _Contexte_TypeCube = CType(p_TypeCube, eTypeCube)
        ' The list table comes from the cube's own info row, not from a fixed eSchemaTable value
        ' as on the other screens.
        _Contexte_TableListe = CType(l_dtCubeInfoRow.IdTableCube, eSchemaTable)

        ' cubes (analyses et frmAnalyseOlap) non visibles hors opps
        Cube_Recharger_Liste_Fichiers()
        ' Both the cube file list and the cube list settings are reloaded before the page is
        ' added, so it opens with the current entries.
        ListeCube_Recharger_Liste_Fichiers()

        With ongr_Main
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_Cubes)
            .SelectedTab = ong_Cubes
            .ResumeLayout()
        End With

        ChangementAffichage_Init()

        ' The enum value is used directly as the array index, so mnu_Aller_Cube and ts_btn_Cube
        ' must hold this cube's entry at that position. A Nothing entry there would fail here,
        ' even though Init skips such entries.
        mnu_Aller_Cube(p_TypeCube).Checked = True
        mnut_Cube.Visible = True

        ' bug inexplicable du contrôle DateTimePicker
        ' qui se surdimensionne de façon avitaire
        ' une fois caché et de nouveau affiché. Dès que
        ' la barre de statut est rafraichie. Ce probl≠me
        ' apparaitrait avec la d≠graduation de Windows
        ' en mode XP
        Impression_Activer_Boutons(False)

        ' Localization of the cube lists runs after the page is shown and before the final screen
        ' state is set.
        Formulaire_Localiser_Cubes_Listes()

        '=================================================
        _EcranCourant = ECRAN_CUBES

        Formulaire_Rafraichir_Bar_Statut()

        ts_btn_Cube(p_TypeCube).Checked = True
    End Sub

#End Region

End Class
