' Sets up the contact detail form: it fills the form's image lists from embedded resources, binds
' the editing controls to the crmd_contact table of ds_DetailContact, and fills the lookup and
' "show" filter combos. The "show" combo contents depend on the user's privileges.
' Formulaire_Configurer saves through Contact_Saisie_Enregistrer, then either starts a new entry
' or reloads the current one, and resets both filter combos to their first row. Formulaire_Titrer
' and Formulaire_Rafraichir_Bar_Statut rebuild the caption and status bar from the loaded row and
' the current screen's totals and counts.
Imports CalreVo.Controls

Partial Public Class frmDetailContact
    Inherits Form

    '---- Images ----

#Region "Images"
    ''' <summary>
    ''' Images are read from the "ReflexClient.resImages" resource of this assembly and added in a
    ''' fixed order, because each list is used by position: an image's index is the value it shows,
    ''' so reordering or removing an Add shifts every later image.
    ''' </summary>
    Private Sub Formulaire_Charger_Images()
        Dim v_ResManager As New System.Resources.ResourceManager( _
            "ReflexClient.resImages", _
            Me.GetType.Assembly)
        Dim v_NumLed As Integer

        With Me.ima_Led
            .ImageSize = New System.Drawing.Size(52, 16)
            With .Images
                .Clear()
                ' The loop builds the names from "led00sur10" to "led09sur10", so n = 3 gives
                ' "led03sur10". Ten is added on its own after the loop because its name has no
                ' leading zero. The list ends with 11 images, at indexes 0 to 10.
                For v_NumLed = 0 To 9
                    .Add(v_ResManager.GetObject("led0" & v_NumLed.ToString & "sur10"))
                Next
                .Add(v_ResManager.GetObject("led10sur10"))
            End With
        End With

        With Me.ima_priorite
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(v_ResManager.GetObject("priBasse"))
                .Add(v_ResManager.GetObject("priNormale"))
                .Add(v_ResManager.GetObject("priHaute"))
            End With
        End With

        With Me.ima_Type_Relation
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                ' Indexes 0, 1 and 2 all show the same company picture, so that the next three
                ' images land at indexes 3 to 6.
                .Add(v_ResManager.GetObject("crm_societe"))
                .Add(v_ResManager.GetObject("crm_societe"))
                .Add(v_ResManager.GetObject("crm_societe"))
                .Add(v_ResManager.GetObject("crm_opportunite"))
                .Add(v_ResManager.GetObject("crm_fournisseur"))
                .Add(v_ResManager.GetObject("crm_partenaire"))
                .Add(v_ResManager.GetObject("crm_concurrent"))
            End With
        End With

        With Me.ima_FamilleAction
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(v_ResManager.GetObject("action1"))
                .Add(v_ResManager.GetObject("action2"))
                .Add(v_ResManager.GetObject("action3"))
                .Add(v_ResManager.GetObject("action4"))
                .Add(v_ResManager.GetObject("action5"))
                .Add(v_ResManager.GetObject("action6"))
            End With
        End With

        With Me.ima_SensAction
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(v_ResManager.GetObject("actionEntrant"))
                .Add(v_ResManager.GetObject("actionSortant"))
            End With
        End With

        With Me.ima_EtatAction
            .ImageSize = New System.Drawing.Size(16, 16)
            With .Images
                .Clear()
                .Add(v_ResManager.GetObject("etat_a_faire"))
                .Add(v_ResManager.GetObject("etat_en_cours"))
                .Add(v_ResManager.GetObject("etat_abandonne"))
                .Add(v_ResManager.GetObject("etat_termine"))
            End With
        End With
    End Sub
#End Region

#Region "Contrôles"
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie, ByVal p_Societe_Forcee As Boolean) As Boolean

        '----------------------------------------------------------
        ' Objet   : Personnaliser le formulaire
        ' Retour  : Faux = Erreur
        '----------------------------------------------------------
        If Not Contact_Saisie_Enregistrer(True) Then Return False

        Me._FormulaireSocieteForcee = p_Societe_Forcee

        If p_Mode = eModeSaisie.Creation Then
            ' The function's result comes from initialising or loading the entry. The later steps
            ' run either way but do not change that result.
            Formulaire_Configurer = Contact_Saisie_Initialiser()
        Else
            Formulaire_Configurer = Contact_Saisie_Charger(False)
            ChangementAffichage_general()
        End If

        Me.Champs_Verrouiller_Principal()
        ' The split position is only restored while the window is not minimised.
        If Me.WindowState <> FormWindowState.Minimized Then Me.Split_Memo.SplitPosition = g_WinUser.App_Notes_SplitPosition
        Me._Win_Memo.ds_ListeContact = ds_ListeContact

        '---- Liste des opportunité à afficher ----
        Me.cbo_VoirOpport.SelectedIndex = 0

        '---- Liste des actions à afficher ----
        Me.cbo_VoirAction.SelectedIndex = 0

    End Function

    ''' <summary>
    ''' Binds each control to a column of crmd_contact in ds_DetailContact, so edits go straight
    ''' into the row being displayed. The ids bound on the combos (civilite, nationalite, service,
    ''' titre) match the ValueMember columns set in Formulaire_Charger_ComboBox.
    ''' </summary>
    Private Sub Formulaire_Plug_Champs()

        '-------------------------------------------------
        ' Objet   : Connecter les champs aux sources
        '-------------------------------------------------

        '********************
        '*   Données Vues   *
        '********************

        '----------------------
        '---- ONGLET GENERAL ----
        '----------------------
        ' Section Identité 
        Me.txt_Nom.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.nom")

        Me.txt_Prenom.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.prenom")

        Me.cbo_Civilite.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.id_civilite")

        Me.cbo_Nationalite.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.id_nationalite")

        Me.dat_date_naissance.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.date_naissance")

        ' Section Emploi
        Me.txt_Telephone_1.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.telephone_1")

        Me.txt_Telephone_2.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.telephone_2")

        Me.txt_Fax.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.fax")

        Me.txt_email_pro.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.email_pro")

        ' Section Personnel
        Me.txt_email_perso.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.email_perso")

        Me.txt_Portable_perso.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.portable_perso")

        Me.txt_Telephone_perso.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.telephone_perso")

        Me.txt_Pager.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.pager")

        Me.txt_Portable_pro.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.portable_pro")

        ' Cadre Assistant
        Me.txt_Nom_assistant.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.nom_assistant")

        Me.txt_Prenom_assistant.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.prenom_assistant")

        ' Cadre Fonction
        Me.cbo_Service.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.id_service")

        Me.cbo_Titre.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.id_titre")

        Me.txt_Memo_Titre.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.memo_titre")

        Me.chk_Principal.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.principal")

        Me.chk_Principal_Etablis.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.principal_etablis")

        Me.chk_Decideur.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.decideur")

        Me.chk_Signataire.BindData( _
            Me.ds_DetailContact, _
            "crmd_contact.signataire")

        ' Affectation des longueurs maximales
        Me.txt_Nom.MaxLength = Me.ds_DetailContact.crmd_contact.nomColumn.MaxLength
        Me.txt_Prenom.MaxLength = Me.ds_DetailContact.crmd_contact.prenomColumn.MaxLength
        Me.txt_email_pro.MaxLength = Me.ds_DetailContact.crmd_contact.email_proColumn.MaxLength
        Me.txt_email_perso.MaxLength = Me.ds_DetailContact.crmd_contact.email_persoColumn.MaxLength
        Me.txt_Nom_assistant.MaxLength = Me.ds_DetailContact.crmd_contact.nom_assistantColumn.MaxLength
        Me.txt_Prenom_assistant.MaxLength = Me.ds_DetailContact.crmd_contact.prenom_assistantColumn.MaxLength
        Me.txt_Lib_Societe.ToolTip = Me._ToolTip
        Me.txt_Lib_Etablis.ToolTip = Me._ToolTip

        '*********************
        '***** Téléphones ****
        '*********************
        Me.dt_Telephone = VSPhoneTextBox.LoadCountryTable(Application.StartupPath & "\xml\phone.xml")
        If Not (Me.dt_Telephone Is Nothing) Then
            Me.txt_Telephone_1.CountryTable = Me.dt_Telephone
            Me.txt_Telephone_2.CountryTable = Me.dt_Telephone
            Me.txt_Telephone_perso.CountryTable = Me.dt_Telephone
            Me.txt_Portable_pro.CountryTable = Me.dt_Telephone
            Me.txt_Portable_perso.CountryTable = Me.dt_Telephone
            Me.txt_Fax.CountryTable = Me.dt_Telephone
            Me.txt_Pager.CountryTable = Me.dt_Telephone
        End If

    End Sub

    ''' <summary>
    ''' Each lookup combo shows the label column of a table cached in g_AppCache and returns its id
    ''' column. That is why the id bound in Formulaire_Plug_Champs selects the matching label.
    ''' </summary>
    Private Sub Formulaire_Charger_ComboBox()

        '-----------------------------------------
        ' Objet   : Charger les combo à afficher
        '-----------------------------------------
        '**********************
        '***** Combo vues *****
        '*** controles en base de données ****
        '**********************
        '---- Civilité ----
        With Me.cbo_Civilite
            .DataSource = g_AppCache.ds_Civilite.crmp_civilite
            .DisplayMember = "lib_civilite"
            .ValueMember = "id_civilite"
        End With

        '---- Titre ----
        With Me.cbo_Titre
            .DataSource = g_AppCache.ds_Titre.crmp_titre
            .DisplayMember = "lib_titre"
            .ValueMember = "id_titre"
        End With

        '---- Service ----
        With Me.cbo_Service
            .DataSource = g_AppCache.ds_Service.crmp_service
            .DisplayMember = "lib_service"
            .ValueMember = "id_service"
        End With

        '---- Nationalité ----
        With Me.cbo_Nationalite
            .DataSource = g_AppCache.ds_Nationalite.crmp_nationalite
            .DisplayMember = "lib_nationalite"
            .ValueMember = "id_nationalite"
        End With

        Dim v_DataRow As DataRow
        Dim v_NumLib As Integer

        '----------------------
        '**** Combo Action ****
        '----------------------
        '---- Initialisation des libellés ----
        If Me._oBag.UserProfile.Privilege.VoirComboActionsToutes Then
            Me._LibelleVoirAction(_iVoirAction_Tous) = g_Local.GetText("_#0329", "Toutes les actions")
        Else
            Me._LibelleVoirAction(_iVoirAction_Tous) = g_Local.GetText("_#1130", "Toutes les actions accessibles")
        End If
        Me._LibelleVoirAction(_iVoirAction_Equipe) = g_Local.GetText("_#0464", "Les actions de l'équipe")
        Me._LibelleVoirAction(_iVoirAction_Mes) = g_Local.GetText("_#0330", "Mes actions")

        '---- Initialisation de la DataTable ----
        Me._dt_VoirAction = New DataTable()
        With Me._dt_VoirAction
            ' Each row's "id" is its slot in _LibelleVoirAction, so the combo's selected value
            ' points back to the label slot even when rows are skipped. The Byte type means those
            ' slot numbers must stay between 0 and 255.
            .Columns.Add("id", Type.GetType("System.Byte"))
            .Columns.Add("libelle", Type.GetType("System.String"))

            '---- Ajout des lignes dans le DataTable ----
            For v_NumLib = 0 To Me._LibelleVoirAction.GetUpperBound(0)
                ' Only the team row has a condition: without VoirComboActionsEquipeCom it is left
                ' out, and every other slot always gets a row.
                Select Case v_NumLib
                    Case _iVoirAction_Equipe ' Les actions de l'équipe
                        If Not Me._oBag.UserProfile.Privilege.VoirComboActionsEquipeCom Then
                            Continue For
                        End If
                End Select
                v_DataRow = .NewRow
                v_DataRow.Item("id") = v_NumLib
                v_DataRow.Item("libelle") = Me._LibelleVoirAction(v_NumLib)
                .Rows.Add(v_DataRow)
            Next

        End With

        '---- Initialisation de la ComboBox ----
        With Me.cbo_VoirAction
            .Items.Clear()
            .DataSource = Me._dt_VoirAction
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .Item0ForeColor = Color.Black
            ' The combo is disabled when one row or fewer remains, since there is then no choice
            ' to make.
            .Enabled = (Me._dt_VoirAction.Rows.Count > 1)
            .SelectedIndex = 0
        End With

        '------------------------
        '**** Combo Opport ****
        '------------------------
        If Me._oBag.UserProfile.Privilege.VoirListeOpportunites Then
            '---- Initialisation des libellés ----
            If Me._oBag.UserProfile.Privilege.VoirComboOpportunitesToutes Then
                Me._LibelleVoirOpport(_iVoirOpport_Tous) = g_Local.GetText("_#0139", "Toutes les opportunités")
            Else
                Me._LibelleVoirOpport(_iVoirOpport_Tous) = g_Local.GetText("_#1131", "Les opportunités accessibles")
            End If
            Me._LibelleVoirOpport(_iVoirOpport_Equipe) = g_Local.GetText("_#0463", "Les opportunités de l'équipe")
            Me._LibelleVoirOpport(_iVoirOpport_Mes) = g_Local.GetText("_#0140", "Mes opportunités")

            '---- Initialisation de la DataTable ----
            Me._dt_VoirOpport = New DataTable
            With Me._dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))

                '---- Ajout des lignes dans la DataTable ----
                For v_NumLib = 0 To Me._LibelleVoirOpport.GetUpperBound(0)
                    ' The team row needs VoirComboOpportunitesEquipeCom. The "mine" row needs the
                    ' user to be a defined salesperson or a defined deal follower. The VB Or
                    ' evaluates both sides. All other slots are always added.
                    Select Case v_NumLib
                        Case _iVoirOpport_Equipe ' Les opportunités de l'équipe
                            If Me._oBag.UserProfile.Privilege.VoirComboOpportunitesEquipeCom Then
                            Else
                                Continue For
                            End If
                        Case _iVoirOpport_Mes ' Mes opportunités
                            If Me._oBag.UserProfile.CommercialDefini Or g_WinUser.SuiviAffaireDefini Then
                            Else
                                Continue For
                            End If
                        Case Else
                    End Select
                    v_DataRow = .NewRow
                    v_DataRow.Item("id") = v_NumLib
                    v_DataRow.Item("libelle") = Me._LibelleVoirOpport(v_NumLib)
                    .Rows.Add(v_DataRow)
                Next

            End With
        Else
            '---- Initialisation des libellés ----
            Me._LibelleVoirOpport(_iVoirOpport_Mes) = g_Local.GetText("_#0140", "Mes opportunités")

            '---- Initialisation de la DataTable ----
            Me._dt_VoirOpport = New DataTable
            With Me._dt_VoirOpport
                .Columns.Add("id", Type.GetType("System.Byte"))
                .Columns.Add("libelle", Type.GetType("System.String"))
                v_DataRow = .NewRow
                v_DataRow.Item("id") = _iVoirOpport_Mes
                v_DataRow.Item("libelle") = Me._LibelleVoirOpport(_iVoirOpport_Mes)
                .Rows.Add(v_DataRow)
            End With
        End If

        '---- Initialisation de la ComboBox ----
        With Me.cbo_VoirOpport
            .Items.Clear()
            .DataSource = Me._dt_VoirOpport
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .Item0ForeColor = Color.Black
            ' With one row, as in the restricted branch above, 1 > 1 is False and the combo is
            ' disabled.
            .Enabled = (Me._dt_VoirOpport.Rows.Count > 1)
            .SelectedIndex = 0
        End With

    End Sub

    Private Sub Formulaire_Titrer()

        '-----------------------------------------
        ' Objet   : Afficher le titre de la form
        '-----------------------------------------
        Me.Text = Me.row_DetailContact.nom & " " & Me.row_DetailContact.prenom
        Me.Text &= "  [" & g_Local.GetText("_#0041", "Contact") & " #" & Me.row_DetailContact.id_contact & "]"

    End Sub

    Private Sub Formulaire_Rafraichir_Bar_Statut()
        ' -1 marks a screen with no list, which leaves the count panel blank. Any _EcranCourant
        ' other than ECRAN_OPPORTUNITES or ECRAN_ACTIONS also leaves the message panel empty.
        Dim v_NbLignes As Integer = -1
        Dim v_SecondAffichage As String = ""
        Select Case Me._EcranCourant
            Case ECRAN_OPPORTUNITES ' Opportunité
                ' Amounts are formatted with "#,0", which rounds to a whole number with group
                ' separators. In an English culture, 12345.6 shows as "12,346". %1 and %2 are the
                ' total and weighted amounts, and %3 is the currency symbol from g_AppLayer.
                v_NbLignes = dv_ListeOpport.Count
                v_SecondAffichage = g_Local.GetText("_#0331", "Total montants: %1 %3 (pondéré: %2 %3)", _
                                    Format(Me._MtOpport_Total, "#,0"), Format(Me._MtOpport_Pondere_Total, "#,0"), g_AppLayer.Symb_Devise())
                ' The second half repeats the same pattern for the currently selected
                ' opportunities, after a " - " separator.
                v_SecondAffichage += " - " & g_Local.GetText("_#0332", "Sélection: %1 %3 (pondéré: %2 %3)", _
                                    Format(Me._MtOpport_Selection, "#,0"), Format(Me._MtOpport_Pondere_Selection, "#,0"), g_AppLayer.Symb_Devise())
            Case ECRAN_ACTIONS ' Actions 
                v_NbLignes = dv_ListeAction.Count
                ' No late actions leaves the message empty. Exactly one uses a fixed singular
                ' text, and more than one passes the count as %1.
                If Me._Nb_Actions_Retard = 1 Then
                    v_SecondAffichage = g_Local.GetText("_#0333", "1 action en retard")
                ElseIf Me._Nb_Actions_Retard > 1 Then
                    v_SecondAffichage = g_Local.GetText("_#0334", "%1 actions en retard", CStr(Me._Nb_Actions_Retard))
                End If
        End Select

        ' g_Texte_Statut is read by plural form: slot 0 alone for no rows, slot 1 after the number
        ' for one row, and slot 2 for any other count. For example, 5 rows gives "5 " followed by
        ' slot 2.
        Select Case v_NbLignes
            Case -1
                bar_statut_PanelListe.Text = ""
            Case 0
                bar_statut_PanelListe.Text = g_Texte_Statut(0)
            Case 1
                bar_statut_PanelListe.Text = v_NbLignes.ToString & " " & g_Texte_Statut(1)
            Case Else
                bar_statut_PanelListe.Text = v_NbLignes.ToString & " " & g_Texte_Statut(2)
        End Select

        ' The message panel is always overwritten, so switching to a screen without a message
        ' clears the previous one.
        bar_Statut_PanelMsg.Text = v_SecondAffichage

    End Sub
#End Region

End Class
