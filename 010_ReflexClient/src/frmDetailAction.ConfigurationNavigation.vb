Imports ReflexClient.StorageArea

Partial Public Class frmDetailAction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three cases: creation, modification, and any other mode, where save, delete and reactivate
    ''' are all off. In modification mode a cancelled record can only be reactivated, and only by a
    ''' user holding the Suppression privilege.
    ''' </summary>
    Private Sub Formulaire_Agencer()
        '***************************************************************
        'But : Agencer les controles du formulaire selon l'état de la fiche
        'Fait : 
        '   Contrôler l'état des Menus et des Boutons de la toolbar
        '   Contrôler l'accessibilité du bon page de l'onglet handler
        '***************************************************************
        Dim modeEdit As Boolean
        ' row_DetailAction must already be set when this runs, even in creation mode, because its
        ' annule flag is read before the mode is tested.
        Dim actionAnnule As Boolean = row_DetailAction.annule
        Dim estModif As Boolean = _ModeSaisie = eModeSaisie.Modification

        If _ModeSaisie = eModeSaisie.Creation Then
            modeEdit = False
            mnu_Enregistrer.Enabled = True
            mnu_Supprimer.Enabled = False
            mnu_Reactiver.Enabled = False
            lbl_ts_Annule.Visible = False
            ong_General.Enabled = True
            ong_Notes.Enabled = False
        ElseIf _ModeSaisie = eModeSaisie.Modification Then
            modeEdit = True
            mnu_Enregistrer.Enabled = Not actionAnnule
            mnu_Supprimer.Enabled = Not actionAnnule
            mnu_Reactiver.Enabled = actionAnnule And _oBag.UserProfile.Privilege.Get(ePrivilege.Option_réactiver_client_annulé)
            lbl_ts_Annule.Visible = actionAnnule
            ong_General.Enabled = Not actionAnnule
            ong_Notes.Enabled = Not actionAnnule
        Else
            modeEdit = True
            mnu_Enregistrer.Enabled = False
            mnu_Supprimer.Enabled = False
            mnu_Reactiver.Enabled = False
            lbl_ts_Annule.Visible = actionAnnule
            ong_General.Enabled = Not actionAnnule
            ong_Notes.Enabled = Not actionAnnule
        End If
        ts_btn_ListeContact.Enabled = modeEdit
        ' Save-and-new and save-and-close follow the plain save entry, and the toolbar buttons
        ' below copy the menus, so these two lines must stay before them.
        mnu_Enregistrer_Nouveau.Enabled = mnu_Enregistrer.Enabled
        mnu_Enregistrer_Fermer.Enabled = mnu_Enregistrer.Enabled

        btn_ts_Outils_Enregistrer.Enabled = mnu_Enregistrer.Enabled
        btn_ts_Outils_Enregistrer_Nouveau.Enabled = mnu_Enregistrer_Nouveau.Enabled
        btn_ts_Outils_Enregistrer_Fermer.Enabled = mnu_Enregistrer_Fermer.Enabled

        btn_ts_Outils_Supprimer.Enabled = mnu_Supprimer.Enabled

        ' The detail tab and the memo menu take the state just given to the general and notes
        ' tabs, so they must follow the branches above.
        ong_Detail.Enabled = ong_General.Enabled
        mnut_Memo.Enabled = ong_Notes.Enabled

        'Gerer Contact
        ong_ListeContacts.Enabled = Not actionAnnule
        mnut_Contacts.Enabled = Not actionAnnule

        ' Contact and memo commands that change data are enabled only in modification mode. In
        ' every other mode the edit entry is relabelled as a consult entry.
        mnu_NouveauContact.Enabled = estModif
        pop_ts_NouveauContact.Enabled = estModif
        btn_ts_Contact_Nouveau.Enabled = estModif

        mnu_ModifierContact.Text = IIf(estModif, g_Local.GetText("_#0265", "Modifier un contact"), g_Local.GetText("_#0266", "Consulter un contact"))
        pop_ts_ModifierContact.Text = mnu_ModifierContact.Text
        btn_ts_Contact_Modifier.ToolTipText = mnu_ModifierContact.Text

        mnu_SupprimerContact.Enabled = estModif
        pop_ts_SupprimerContact.Enabled = estModif
        btn_ts_Contact_Supprimer.Enabled = estModif

        'Gerer Memo
        mnu_NouveauMemo.Enabled = estModif
        pop_ts_nouveauMemo.Enabled = estModif
        btn_ts_Memo_Nouveau.Enabled = estModif

        mnu_ModifierMemo.Text = IIf(estModif, g_Local.GetText("_#0267", "Modifier une note"), g_Local.GetText("_#0268", "Consulter une note"))
        pop_ts_ModifierMemo.Text = mnu_ModifierMemo.Text
        btn_ts_Memo_Modifier.ToolTipText = mnu_ModifierMemo.Text

        mnu_SupprimerMemo.Enabled = estModif
        pop_ts_SupprimerMemo.Enabled = estModif
        btn_ts_Memo_Supprimer.Enabled = estModif

    End Sub

    Private Sub Formulaire_Charger_Images()

        '***************************************************************
        ' But : charge les images du formulaire
        '***************************************************************
        Dim g_ma_ress_img As New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType.Assembly)


        ' Images are added in id order, matching Formulaire_Afficher_Icones_Labels, which treats 0
        ' as low, 2 as high and any other value as normal.
        ima_Priorite.ImageSize = New Size(16, 16)
        With ima_Priorite.Images
            .Clear()
            .Add(g_ma_ress_img.GetObject("priBasse"))
            .Add(g_ma_ress_img.GetObject("priNormale"))
            .Add(g_ma_ress_img.GetObject("priHaute"))
        End With
        cbo_Priorite.ImageList = ima_Priorite
        cbo_Priorite.ImageItemVisible = True

        ima_EtatAction.ImageSize = New Size(16, 16)
        With ima_EtatAction.Images
            .Clear()
            ' State images follow the order of the state ids 0 to 3 handled in
            ' Formulaire_Afficher_Icones_Labels: to do, in progress, abandoned, finished.
            .Add(g_ma_ress_img.GetObject("etat_a_faire"))
            .Add(g_ma_ress_img.GetObject("etat_en_cours"))
            .Add(g_ma_ress_img.GetObject("etat_abandonne"))
            .Add(g_ma_ress_img.GetObject("etat_termine"))
        End With
        cbo_Etat_action.ImageList = ima_EtatAction
        cbo_Etat_action.ImageItemVisible = True

    End Sub

    ''' <summary>
    ''' Returns False, leaving the form as it was, when saving the current record fails. Otherwise
    ''' returns the result of initialising a new record or loading an existing one.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Mode As eModeSaisie) As Boolean

        '***************************************************************
        'But : Modifier le fonctionnement de l'écran
        'Entrées : p_Mode : action concernée (creation/modification)
        '***************************************************************

        If Not (Action_Saisie_Enregistrer(True)) Then Return False

        'RAZ des variables de controle du formulaire car il est réinstancié lors d'un "enregistrer et créer de nouveau"
        _FormulaireSocieteForcee = False
        _FormulaireContactForce = False
        _FormulaireOpportForce = False
        _FormulaireDateActionForcee = False

        ' The forced flags are raised only in creation mode, and only for ids above zero or a date
        ' after Date.MinValue. In modification mode they stay False.
        If p_Mode = eModeSaisie.Creation Then
            If _Id_Societe_Forcee > 0 Then _FormulaireSocieteForcee = True
            If _Id_Contact_Force > 0 Then _FormulaireContactForce = True
            If _Id_Opport_Force > 0 Then _FormulaireOpportForce = True
            If _Date_Action_Forcee > Date.MinValue Then _FormulaireDateActionForcee = True
        End If

        '---------------------------------------------------------------------
        'Filtrage et chargement de la liste des contacts éventuels pour la saisie
        Contact_Plug_Liste()

        Dim resultat As Boolean
        If p_Mode = eModeSaisie.Creation Then
            resultat = Action_Saisie_Initialiser()
        Else
            resultat = Action_Saisie_Charger(False)
            ' Only the load path refreshes the general display. A new record skips it.
            ChangementAffichage_general()
        End If

        'Réinitiliser la position du spliterbase et ses dimensions
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The stored split position is not applied while the window is minimized.
            Me.Split_Memo.SplitPosition = g_WinUser.App_Notes_SplitPosition
        End If

        ' The memo child receives this form's contact dataset each time the form is configured.
        _Win_Memo.ds_ListeContact = Me.ds_ListeContact

        Return resultat

    End Function

    Private Sub Formulaire_Plug_Champs()
        '***************************************************************
        ' But : Plugger les controles sur les données
        '***************************************************************
        cbo_Priorite.BindData(ds_DetailAction, "crmd_action.id_priorite")
        cbo_Etat_action.BindData(ds_DetailAction, "crmd_action.id_etat_action")
        txt_Objet.BindData(ds_DetailAction, "crmd_action.objet")
        txt_memo_objet.BindData(ds_DetailAction, "crmd_action.memo_objet")
        txt_Memo_compte_rendu.BindData(ds_DetailAction, "crmd_action.memo_compte_rendu")
        txt_Categorie.BindData(ds_DetailAction, "crmd_action.categorie")
        txt_Sous_categorie.BindData(ds_DetailAction, "crmd_action.sous_categorie")
        dat_date_action.BindData(ds_DetailAction, "crmd_action.date_action")
        dat_Date_debut.BindData(ds_DetailAction, "crmd_action.date_debut_encours")
        dat_Date_cloture.BindData(ds_DetailAction, "crmd_action.date_cloture")
        dat_Date_echeance.BindData(ds_DetailAction, "crmd_action.date_echeance")
        dat_recap_Date_creation.BindData(ds_DetailAction, "crmd_action.date_creation")

        'Champs de saisie
        txt_Objet.MaxLength = ds_DetailAction.crmd_action.objetColumn.MaxLength
        ' Entry lengths come from the typed dataset columns, so they follow the crmd_action schema
        ' rather than a fixed number.
        txt_Categorie.MaxLength = ds_DetailAction.crmd_action.categorieColumn.MaxLength
        txt_Sous_categorie.MaxLength = ds_DetailAction.crmd_action.sous_categorieColumn.MaxLength

        'Affecter les tooltips aux textbox
        txt_Lib_Societe.ToolTip = _ToolTip
        ' All four lookup boxes share the single _ToolTip instance.
        txt_Lib_Etablis.ToolTip = _ToolTip
        txt_Lib_contact.ToolTip = _ToolTip
        txt_Lib_opport.ToolTip = _ToolTip

    End Sub

    Private Sub Formulaire_Charger_ComboBox()
        '***************************************************************
        ' But : peupler les listes deroulantes des zones déroulantes
        ' Fait : 
        '	initialiser les listes
        '***************************************************************
        With cbo_Priorite
            .DataSource = g_AppCache.dt_Priorite
            .DisplayMember = "libelle"
            ' With the id column as value, the selection carries the same value as the id_priorite
            ' and id_etat_action bindings set in Formulaire_Plug_Champs.
            .ValueMember = "id"
        End With

        With cbo_Etat_action
            .DataSource = g_AppCache.dt_EtatAction
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With
    End Sub

    Private Sub Formulaire_Filtrer_Listes()
        '***************************************************************
        'But : Filtrer toutes les listes affichées dans les controles de type grille
        ' Une liste est alimenté par des données ,c'est un ensembles cde 1 à n enregistrement
        '     de même nature
        'Fait : Appeler la syb de filtrage de chaque table
        '***************************************************************
        Contact_Filtrer_Liste()
        ' Contacts are filtered here. Memos are filtered through the memo child.
        _Win_Memo.Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' The state picture is taken by using id_etat_action directly as an index into
    ''' _ima_Etat_action, so every state id must have an image at that position.
    ''' </summary>
    Private Sub Formulaire_Afficher_Icones_Labels()
        '**************************************************************
        'But : Afficher les labels les images associer
        'Entrées : action concernée
        'Fait : 
        '   Afficher les labels
        '   Afficher le bonne icones type action
        '   Afficher le bonne icones priorites
        '   Afficher le bonne icones Etat
        '**************************************************************

        With row_DetailAction

            '---------------------------------------------------------------------
            'Simple bidouillage d'icones mais fallait y penser et le faire
            If .id_type_action = 0 Then
                pic_Action_1.Image = Nothing
                pic_Action_2.Image = Nothing
            ElseIf .recu Then
                ' When received, image 6 comes first and the family icon second. Otherwise the
                ' family icon comes first and image 7 second. The family icon index is
                ' id_famille_action - 1, so family 1 uses image 0, and any non-zero type needs a
                ' family id of at least 1.
                pic_Action_1.Image = _ima_Famille_action.Images(6)
                pic_Action_2.Image = _ima_Famille_action.Images(.id_famille_action - 1)
            Else
                pic_Action_1.Image = _ima_Famille_action.Images(.id_famille_action - 1)
                pic_Action_2.Image = _ima_Famille_action.Images(7)
            End If

            '---------------------------------------------------------------------
            'Affichage des actions hyper prioritaires
            Select Case .id_priorite
                ' Priority 0 shows the low picture and 2 the high one. Any other value, including
                ' 1, shows neither.
                Case 0 'BASSE
                    pic_Priorite_Basse.Visible = True
                    pic_Priorite_Haute.Visible = False
                Case 2 'HAUTE
                    pic_Priorite_Basse.Visible = False
                    pic_Priorite_Haute.Visible = True
                Case Else 'NORMALE
                    pic_Priorite_Basse.Visible = False
                    pic_Priorite_Haute.Visible = False
            End Select

            '---------------------------------------------------------------------
            'Affichage des icones etats de l'action
            pic_Etat_action.Image = _ima_Etat_action.Images(.id_etat_action)

            '---------------------------------------------------------------------
            'Affichage textuel de la typologie de l'action
            txt_type_action.BoxText = ""
            ' Example result: the family label, then the received or sent label in lower case for
            ' families other than 6, then " : " and the type label, giving "<family> <received> :
            ' <type>". The text stays empty when the type id is 0 or less.
            If .id_type_action > 0 Then
                txt_type_action.BoxText = g_AppCache.LibFix_FamilleAction(.id_famille_action)
                If .id_famille_action <> 6 Then
                    '---------------------------------------------------------------------
                    'Traitement du cas particulier de l'évènement qui n'a pas de recu/emis
                    If .recu Then
                        txt_type_action.BoxText &= " " & g_AppCache.LibFix_Recu(.id_famille_action).ToLower
                    Else
                        txt_type_action.BoxText &= " " & g_AppCache.LibFix_Emis(.id_famille_action).ToLower
                    End If
                End If
                txt_type_action.BoxText &= " : " & g_AppCache.Get_Lib_TypeAction(.id_type_action)

            End If

            '---------------------------------------------------------------------
            'Labels de date utilisés dans le recapitulatif de l'action
            Select Case .id_etat_action
                ' Each state sets every label and visibility it depends on, because the same form
                ' shows one record after another and control properties left by a previous record
                ' stay in place. States 0 and 1 reset only the recap closing labels to "Terminé".
                ' The editable closing fields keep their label but are hidden.
                Case eEtatAction.à_effectuer_ou_en_cours 'A faire
                    dat_date_action.Visible = True
                    dat_Date_debut.Visible = False
                    dat_Date_echeance.Visible = True
                    txt_User_action.Visible = True
                    dat_recap_Date_cloture.LabelText = g_Local.GetText("_#0012", "Terminé le")
                    txt_recap_User_cloture.LabelText = g_Local.GetText("_#0100", "Terminé par")
                    dat_Date_cloture.Visible = False
                    txt_User_cloture.Visible = False
                Case eEtatAction.Commencé 'En cours
                    dat_date_action.Visible = False
                    dat_Date_debut.Visible = True
                    dat_Date_echeance.Visible = True
                    txt_User_action.Visible = True
                    dat_recap_Date_cloture.LabelText = g_Local.GetText("_#0012", "Terminé le")
                    txt_recap_User_cloture.LabelText = g_Local.GetText("_#0100", "Terminé par")
                    dat_Date_cloture.Visible = False
                    txt_User_cloture.Visible = False
                ' Abandoned relabels both the editable and recap closing fields. The finished case
                ' below puts the "Terminé" wording back on both.
                Case eEtatAction.Annulé 'Abandonne
                    dat_date_action.Visible = False
                    dat_Date_debut.Visible = False
                    dat_Date_echeance.Visible = False
                    txt_User_action.Visible = False
                    dat_Date_cloture.LabelText = g_Local.GetText("_#0181", "Abandonné le")
                    dat_recap_Date_cloture.LabelText = dat_Date_cloture.LabelText
                    txt_User_cloture.LabelText = g_Local.GetText("_#0182", "Abandonné par")
                    txt_recap_User_cloture.LabelText = txt_User_cloture.LabelText
                    dat_Date_cloture.Visible = True
                    txt_User_cloture.Visible = True
                Case Else '3 termine
                    dat_date_action.Visible = False
                    dat_Date_debut.Visible = False
                    dat_Date_echeance.Visible = True
                    txt_User_action.Visible = False
                    dat_Date_cloture.LabelText = g_Local.GetText("_#0012", "Terminé le")
                    dat_recap_Date_cloture.LabelText = dat_Date_cloture.LabelText
                    txt_User_cloture.LabelText = g_Local.GetText("_#0100", "Terminé par")
                    txt_recap_User_cloture.LabelText = txt_User_cloture.LabelText
                    dat_Date_cloture.Visible = True
                    txt_User_cloture.Visible = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' A null action or due date is passed to Calculer_Retard_Action as DateTime.MaxValue. _Retard
    ''' 1 or 3 colours the action date orange, and 2 or more colours the due date red, so 3 colours
    ''' both. The due date is shown for states 0 and 1, and for later states only when _Retard is 2
    ''' or more. This overrides the visibility set in Formulaire_Afficher_Icones_Labels when it runs
    ''' afterwards.
    ''' </summary>
    Private Sub Formulaire_Afficher_dates()
        '**************************************************************
        'But : afficher les dates dans les controles de saisies et dans le recap
        'Entrées : 
        '   - Une action
        'Fait : 
        '   Afficher
        '**************************************************************

        Dim dateAction As DateTime = DateTime.MaxValue
        Dim dateEcheance As DateTime = DateTime.MaxValue

        With row_DetailAction
            '--------------------------------------------------------------------
            'Traitement des dates madatoires ou optionnelles 

            If .Isdate_actionNull Then
                dat_recap_Date_action.SetNullDate()
            Else
                dat_recap_Date_action.BoxDate = .date_action
            End If

            If .Isdate_debut_encoursNull Then
                dat_recap_Date_debut.SetNullDate()
            Else
                dat_recap_Date_debut.BoxDate = .date_debut_encours
            End If

            If .Isdate_clotureNull Then
                dat_recap_Date_cloture.SetNullDate()
            Else
                dat_recap_Date_cloture.BoxDate = .date_cloture
            End If

            If .Isdate_echeanceNull Then
                dat_recap_Date_echeance.SetNullDate()
            Else
                dat_recap_Date_echeance.BoxDate = .date_echeance
            End If

            'Récuperation des vraies dates
            If Not .Isdate_actionNull Then
                dateAction = .date_action
            End If

            If Not .Isdate_echeanceNull Then
                dateEcheance = .date_echeance
            End If

            '--------------------------------------------------------------------
            'Affichage des info retard
            _Retard = _App_Action.Calculer_Retard_Action(.id_etat_action, dateAction, dateEcheance)

            'Gestion des coulels d'affichages

            dat_date_action.BoxForeColor = IIf(_Retard = 1 Or _Retard = 3, Color.Orange, SystemColors.WindowText)
            dat_date_action.LeftTextForeColor = IIf(_Retard = 1 Or _Retard = 3, Color.Orange, Color.RoyalBlue)
            ' The recap controls copy the colours just set on the editable ones, so these copies
            ' must stay after them.
            dat_recap_Date_action.BoxRoForeColor = dat_date_action.BoxForeColor
            dat_recap_Date_action.LeftTextForeColor = dat_date_action.LeftTextForeColor

            dat_Date_echeance.BoxForeColor = IIf(_Retard >= 2, Color.Red, SystemColors.WindowText)
            dat_Date_echeance.LeftTextForeColor = IIf(_Retard >= 2, Color.Red, Color.RoyalBlue)
            dat_recap_Date_echeance.BoxRoForeColor = dat_Date_echeance.BoxForeColor
            dat_recap_Date_echeance.LeftTextForeColor = dat_Date_echeance.LeftTextForeColor

            'La date d'ech es tvisible si l'action est a faire où en retard
            dat_Date_echeance.Visible = (.id_etat_action < eEtatAction.Annulé Or _Retard >= 2)

        End With

    End Sub

    ''' <summary>
    ''' Each user picker enables its left button only when the user id is not null and
    ''' Get_Email_User finds a non-empty address in ds_ListeUser.
    ''' </summary>
    Private Sub Formulaire_Verrouiller_Picker()

        '----------------------------------------------------------------------------
        'La societe est verouille si le picto edit est accessible
        txt_Lib_Societe.LbtnEnabled = (row_DetailAction.id_societe > 0)
        txt_Lib_Societe.RbtnEnabled = True
        'L'etablissement est verouiller si le picto edit est accessible, par ailleur 
        'il depend du picto edit sciete qui doit etre accessibleet accessible
        txt_Lib_Etablis.LbtnEnabled = (row_DetailAction.id_etablissement > 0)
        ' The establishment right button needs a company id above zero. The company and contact
        ' right buttons are always on.
        txt_Lib_Etablis.RbtnEnabled = (row_DetailAction.id_societe > 0)
        'Le contact est verouille si le picto edit est accessible
        txt_Lib_contact.LbtnEnabled = (row_DetailAction.id_contact > 0)
        txt_Lib_contact.RbtnEnabled = True
        'L'utilisateur programmant est verouille si le picto edit est accessible
        txt_User_action.LbtnEnabled = Not (row_DetailAction.Isid_user_actionNull OrElse _App_User.Get_Email_User(ds_ListeUser, row_DetailAction.id_user_action) = "")
        'L'utilisateur  terminant est verouille si le picto edit est accessible
        txt_User_cloture.LbtnEnabled = Not (row_DetailAction.Isid_user_clotureNull OrElse _App_User.Get_Email_User(ds_ListeUser, row_DetailAction.id_user_cloture) = "")
        'L'utilisateur createur est verouille si le picto edit est accessible
        txt_recap_User_creation.LbtnEnabled = Not (row_DetailAction.Isid_user_creationNull OrElse _App_User.Get_Email_User(ds_ListeUser, row_DetailAction.id_user_creation) = "")

        'Le controle En recap , ils n'ont pas de picto , mais les picto de la sauce visible doivnt suivre les memes regle que la sauce modifiable
        txt_recap_User_action.LbtnEnabled = txt_User_action.LbtnEnabled
        ' These copies must run after the editable user pickers are computed.
        txt_recap_User_cloture.LbtnEnabled = txt_User_cloture.LbtnEnabled

    End Sub

    Private Sub Formulaire_Titrer()
        '***************************************************************
        ' But : Afficher le titre de l'action selon le format suivant
        '   Public : [Objet] + Num de la fiche (code interne)
        '***************************************************************
        Me.Text = row_DetailAction.objet
        ' Example: objet "Relance" and id_action 42 give "Relance  [Action #42]", with two spaces
        ' before the bracket and "Action" taken from the localised text.
        Me.Text = Me.Text & "  [" & g_Local.GetText("_#0252", "Action") & " #" & row_DetailAction.id_action & "]"

    End Sub

    Private Sub Formulaire_Rafraichir_Bar_Statut()

        '***************************************************************
        ' But : Afficher le nombre d'enregistrement dans la BarStatut
        ' Fait : 
        '   Compter le nbre d'enregistrement dans la liste
        '   Afficher le résultat
        '***************************************************************
        Dim nb_Element As Integer = -1
        Dim msgText As String = ""

        Select Case _EcranCourant
            ' Only the contacts screen has a count. Any other screen keeps -1 and empties the list panel.
            Case ECRAN_CONTACTS
                nb_Element = dv_ListeContact.Count
        End Select

        Select Case nb_Element
            Case -1
                bar_Statut_PanelListe.Text = ""
            ' Example: 0 shows g_Texte_Statut(0) alone, 1 gives "1 " & g_Texte_Statut(1), and 5
            ' gives "5 " & g_Texte_Statut(2).
            Case 0
                bar_Statut_PanelListe.Text = g_Texte_Statut(0)
            Case 1
                bar_Statut_PanelListe.Text = nb_Element.ToString & " " & g_Texte_Statut(1)
            Case Else
                bar_Statut_PanelListe.Text = nb_Element.ToString & " " & g_Texte_Statut(2)

        End Select
        ' The message panel is cleared on every refresh.
        bar_Statut_PanelMsg.Text = msgText

    End Sub

    Private Sub Navigation_First()
        '**************************************************************
        'But : charger le X ème enregistrement dans l'écran de saisie
        'Entrée : X enregistrement (choisi dans le navigateur)
        'Fait : 
        '   charger l'enregistrement n° X
        '**************************************************************
        Me.TopMost = True
        ' With AndAlso, the save is attempted only when a move is possible, and a failed save
        ' leaves the current record in place. TopMost is held during the save and load and
        ' released afterwards. First uses CanGoBackward, so it does nothing on the first record.
        If _oNavigation.CanGoBackward AndAlso Action_Saisie_Enregistrer(True) Then
            _oNavigation.First()
            Action_Saisie_Charger(False)
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Previous()
        '**************************************************************
        'But : charger l'enregistrement précédent dans l'écran de saisie
        'Entrée : Une navigation
        'Fait : 
        '   charger l'enregistrement précédent
        '**************************************************************
        Me.TopMost = True
        If _oNavigation.CanGoBackward AndAlso Action_Saisie_Enregistrer(True) Then
            _oNavigation.Previous()
            Action_Saisie_Charger(False)
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Next()
        '**************************************************************
        'But : charger l'enregistrement suivant dans l'écran de saisie
        'Entrée : Une navigation
        'Fait : 
        '   charger l'enregistrement suivant
        '**************************************************************
        Me.TopMost = True
        If _oNavigation.CanGoForward AndAlso Action_Saisie_Enregistrer(True) Then
            _oNavigation.Next()
            Action_Saisie_Charger(False)
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Last()
        '**************************************************************
        'But : charger le dernier enregistrement dans l'écran de saisie
        'Entrée : Une navigation
        'Fait : 
        '   charger le dernier enregistrement
        '**************************************************************
        Me.TopMost = True
        ' Last uses CanGoForward, so it does nothing on the last record.
        If _oNavigation.CanGoForward AndAlso Action_Saisie_Enregistrer(True) Then
            _oNavigation.Last()
            Action_Saisie_Charger(False)
        End If
        Me.TopMost = False
    End Sub


    Private Sub Navigation_LivreBord_Previous()
        '**************************************************************
        'But : charger l'enregistrement précédent dans le LivreBord
        'Entrée : Une navigation
        'Fait : 
        '   charger l'enregistrement précédent (Livre de bord)
        '**************************************************************
        Me.TopMost = True
        If _oNavigation.LivreBord_CanGoBackward AndAlso Action_Saisie_Enregistrer(True) Then
            _oNavigation.LivreBord_Previous()
            ' Logbook moves reload with Action_Saisie_Charger(True). Element moves use False.
            Action_Saisie_Charger(True)
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_LivreBord_Next()
        '**************************************************************
        'But : charger l'enregistrement suivant dans le LivreBord
        'Entrée : Une navigation
        'Fait : 
        '   charger l'enregistrement suivant (Livre de bord)
        '**************************************************************
        Me.TopMost = True
        If _oNavigation.LivreBord_CanGoForward AndAlso Action_Saisie_Enregistrer(True) Then
            _oNavigation.LivreBord_Next()
            Action_Saisie_Charger(True)
        End If
        Me.TopMost = False
    End Sub

    Private Sub Navigation_Agencer()
        '***************************************************************
        ' But : Rendre les controles de navigation accessibles ou pas
        '***************************************************************

        If _ModeSaisie = eModeSaisie.Creation Then
            ' A record being created cannot navigate at all.
            btn_ts_Outils_Element_Premier.Enabled = False
            btn_ts_Outils_Element_Precedent.Enabled = False
            btn_ts_Outils_Element_Suivant.Enabled = False
            btn_ts_Outils_Element_Dernier.Enabled = False
            btn_ts_Outils_LivreBord_Precedent.Enabled = False
            btn_ts_Outils_LivreBord_Suivant.Enabled = False
        Else

            ' The element buttons depend on IsNavigationKey. The logbook buttons below do not.
            If _oNavigation.IsNavigationKey Then
                btn_ts_Outils_Element_Premier.Enabled = _oNavigation.CanGoBackward()
                btn_ts_Outils_Element_Precedent.Enabled = _oNavigation.CanGoBackward()
                btn_ts_Outils_Element_Suivant.Enabled = _oNavigation.CanGoForward
                btn_ts_Outils_Element_Dernier.Enabled = _oNavigation.CanGoForward
            Else
                btn_ts_Outils_Element_Premier.Enabled = False
                btn_ts_Outils_Element_Precedent.Enabled = False
                btn_ts_Outils_Element_Suivant.Enabled = False
                btn_ts_Outils_Element_Dernier.Enabled = False
            End If
            btn_ts_Outils_LivreBord_Precedent.Enabled = _oNavigation.LivreBord_CanGoBackward
            btn_ts_Outils_LivreBord_Suivant.Enabled = _oNavigation.LivreBord_CanGoForward
        End If

        ' The menus mirror the toolbar buttons, so they are set after them. The logbook buttons
        ' have no menu counterpart here.
        mnu_Element_Premier.Enabled = btn_ts_Outils_Element_Premier.Enabled
        mnu_Element_Precedent.Enabled = btn_ts_Outils_Element_Precedent.Enabled
        mnu_Element_Suivant.Enabled = btn_ts_Outils_Element_Suivant.Enabled
        mnu_Element_Dernier.Enabled = btn_ts_Outils_Element_Dernier.Enabled


    End Sub

End Class
