' Sets up the company detail form's menus and controls: icons, rights, cube captions and which
' controls are enabled. Formulaire_Initialiser_Menus only assigns images, and
' Formulaire_Init_Droits hides the opportunity-list entry points when the user's profile lacks
' that privilege. Formulaire_Localiser_Cubes_Listes looks up the licensed cube for
' _Contexte_TypeCube and puts its name into localized captions. Formulaire_Agencer reads
' _ModeSaisie and the annule flag of Row_DetailSociete and derives the enabled state, captions and
' tooltips of menus, popups, toolbars and tabs. Within Formulaire_Agencer, some controls copy the
' state or text of controls set just before them, so the order of its steps matters.
Imports ReflexClient.VSDoc7
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel

Partial Public Class frmDetailSociete
    Inherits Form

#Region "Parties privees"

#Region "Formulaire"
    ''' <summary>
    ''' Images are reused by role: every "new" entry gets creer, every "modify" entry gets modifier
    ''' and every "delete" entry gets supprimer. Only images are set here; enabled state and the
    ''' Modify captions are set by Formulaire_Agencer.
    ''' </summary>
    Private Sub Formulaire_Initialiser_Menus()
        Me.mnu_Enregistrer_Fermer.Image = resImages.enregistrerQuitter
        Me.mnu_Enregistrer.Image = resImages.enregistrer
        Me.mnu_Enregistrer_Nouveau.Image = resImages.enregistrerNouveau
        Me.mnu_Supprimer.Image = resImages.supprimer
        Me.mnu_Apercu.Image = resImages.apercu
        Me.mnu_Imprimer.Image = resImages.imprimer
        Me.mnu_Couper.Image = resImages.couper
        Me.mnu_Copier.Image = resImages.copier
        Me.mnu_Coller.Image = resImages.coller
        Me.mnu_NouveauContact.Image = resImages.creer
        Me.mnu_ModifierContact.Image = resImages.modifier
        Me.mnu_SupprimerContact.Image = resImages.supprimer
        Me.mnu_NouveauMemo.Image = resImages.creer
        Me.mnu_ModifierMemo.Image = resImages.modifier
        Me.mnu_SupprimerMemo.Image = resImages.supprimer
        Me.mnu_NouveauEtablis.Image = resImages.creer
        Me.mnu_ModifierEtablis.Image = resImages.modifier
        Me.mnu_SupprimerEtablis.Image = resImages.supprimer
        Me.mnu_NouveauFiliale.Image = resImages.creer
        Me.mnu_ModifierFiliale.Image = resImages.modifier
        Me.mnu_SupprimerFiliale.Image = resImages.supprimer
        Me.mnu_NouveauAction.Image = resImages.creer
        Me.mnu_ModifierAction.Image = resImages.modifier
        Me.mnu_SupprimerAction.Image = resImages.supprimer
        Me.mnu_NouveauOpportunite.Image = resImages.creer
        Me.mnu_ModifierOpportunite.Image = resImages.modifier
        Me.mnu_SupprimerOpportunite.Image = resImages.supprimer
        Me.mnu_ModifierConcurrent.Image = resImages.modifier
        Me.mnu_ModifierPartenaire.Image = resImages.modifier
        Me.mnu_AllerGeneral.Image = resImages.crm_societe
        Me.mnu_AllerActions.Image = resImages.crm_action
        Me.mnu_AllerConcurrents.Image = resImages.crm_concurrent
        Me.mnu_AllerContacts.Image = resImages.crm_contact
        Me.mnu_AllerEtablis.Image = resImages.crm_etablis
        Me.mnu_AllerFiliales.Image = resImages.crm_filiale
        Me.mnu_AllerOpportunites.Image = resImages.crm_opportunite
        Me.mnu_AllerPartenaires.Image = resImages.crm_partenaire
        Me.mnu_RecentrerFiliale.Image = resImages.centrerFiliale
        Me.mnu_AjouterFavorisContacts.Image = resImages.ajouterFavori
        Me.mnu_RetirerFavorisContact.Image = resImages.supprimerFavori
        Me.mnu_Element_Premier.Image = resImages.flechePremier
        Me.mnu_Element_Precedent.Image = resImages.flechePrec
        Me.mnu_Element_Suivant.Image = resImages.flecheSuiv
        Me.mnu_Element_Dernier.Image = resImages.flecheDernier
        Me.mnu_Quitter.Image = resImages.quitter

        ''''''''''
        'Menu Popup
        Me.pop_ts_NouveauContact.Image = resImages.creer
        Me.pop_ts_ModifierContact.Image = resImages.modifier
        Me.pop_ts_SupprimerContact.Image = resImages.supprimer
        Me.pop_ts_AjouterFavorisContact.Image = resImages.ajouterFavori
        Me.pop_ts_RetirerFavorisContact.Image = resImages.supprimerFavori

        Me.pop_ts_NouveauEtablis.Image = resImages.creer
        Me.pop_ts_ModifierEtablis.Image = resImages.modifier
        Me.pop_ts_SupprimerEtablis.Image = resImages.supprimer

        Me.pop_ts_RecentrerFiliale.Image = resImages.centrerFiliale
        Me.pop_ts_NouveauFiliale.Image = resImages.creer
        Me.pop_ts_ModifierFiliale.Image = resImages.modifier
        Me.pop_ts_SupprimerFiliale.Image = resImages.supprimer

        Me.pop_ts_NouveauOpport.Image = resImages.creer
        Me.pop_ts_ModifierOpport.Image = resImages.modifier
        Me.pop_ts_SupprimerOpport.Image = resImages.supprimer

        Me.pop_ts_NouveauAction.Image = resImages.creer
        Me.pop_ts_ModifierAction.Image = resImages.modifier
        Me.pop_ts_SupprimerAction.Image = resImages.supprimer

        Me.pop_ts_nouveauMemo.Image = resImages.creer
        Me.pop_ts_ModifierMemo.Image = resImages.modifier
        Me.pop_ts_SupprimerMemo.Image = resImages.supprimer

        Me.pop_ts_ModifierConcurrent.Image = resImages.modifier
        Me.pop_ts_ModifierPartenaire.Image = resImages.modifier

        ' Only the 0 and 2 priority entries receive an icon here.
        Me.pop_ts_PrioriteAction_0.Image = resImages.priBasse
        Me.pop_ts_PrioriteAction_2.Image = resImages.priHaute

        Me.pop_ts_ActionAfaire.Image = resImages.calendrier
        ' Each action-state entry, 0 to 3, gets its own state icon.
        Me.pop_ts_EtatAction_0.Image = resImages.etat_a_faire
        Me.pop_ts_EtatAction_1.Image = resImages.etat_en_cours
        Me.pop_ts_EtatAction_2.Image = resImages.etat_abandonne
        Me.pop_ts_EtatAction_3.Image = resImages.etat_termine
    End Sub

    Private Sub Formulaire_Init_Droits()
        ' Controls are only hidden, never shown again. Formulaire_Agencer later changes Enabled on
        ' ts_btn_ListeOpportunites and mnut_Opportunites but never Visible, so once hidden they
        ' stay hidden.
        If Not _oBag.UserProfile.Privilege.VoirListeOpportunites Then
            ts_btn_ListeOpportunites.Visible = False
            Me.mnu_AllerOpportunites.Visible = False
            mnut_Opportunites.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Attribue le nom du cube en cours à tous les textes affichés ([Cube])
    ''' </summary>
    Private Sub Formulaire_Localiser_Cubes_Listes()
        Dim drCube As dsCubeSchema.dtCubeInfoRow
        ' Requires a row for _Contexte_TypeCube in the licence cube table, because NomCube is read
        ' from the result without a check.
        drCube = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(_Contexte_TypeCube)
        Me.mnut_Cube.Text = drCube.NomCube
        ' Each caption passes a text key, a French pattern and the cube name as the value for the
        ' %1 marker.
        Me.ong_Cubes.Text = g_Local.GetText("_#0623", "Cubes et Listes %1", drCube.NomCube)
        Me.ts_Cubes_Titre.Text = g_Local.GetText("_#0799", "Cubes des %1", drCube.NomCube)
        Me.ts_ListesCube_Titre.Text = g_Local.GetText("_#0800", "Listes des %1", drCube.NomCube)
        ' The ellipsis is appended after localization, so every translation of these "Voir"
        ' entries gets it.
        Me.mnu_VoirCube.Text = g_Local.GetText("_#0597", "Voir un cube %1", drCube.NomCube) & "..."
        Me.mnu_VoirListeCube.Text = g_Local.GetText("_#0601", "Voir une liste de %1", drCube.NomCube) & "..."
    End Sub

    ''' <summary>
    ''' Three cases are handled: Creation, Modification and any other mode, which is treated as
    ''' read-only. The annule flag of the current row then narrows what stays enabled.
    ''' </summary>
    Private Sub Formulaire_Agencer()

        Dim bAnnule As Boolean
        Dim bModeModification As Boolean
        Dim bEtatModification As Boolean
        Dim bGererContact As Boolean
        Dim bGererNote As Boolean
        Dim bGererEtabl As Boolean
        Dim bGererOppor As Boolean
        Dim bGererAction As Boolean
        Dim bGererConcur As Boolean
        Dim bGererPartnr As Boolean
        Dim bGererFilia As Boolean

        ' A cancelled company (annule True) disables saving, deleting, the general and notes tabs
        ' and all list tabs, whatever the mode.
        bAnnule = Row_DetailSociete.annule

        ' Only Modification mode grants the create and delete rights on sub-items further down.
        ' Creation and read-only modes get the "Consulter" captions instead.
        bModeModification = Me._ModeSaisie = eModeSaisie.Modification


        ' In creation mode the row's annule flag is ignored: saving is allowed, delete and
        ' reactivate are off, the cancelled label is hidden, and notes and quick action stay
        ' disabled.
        If Me._ModeSaisie = eModeSaisie.Creation Then
            bEtatModification = False
            Me.mnu_Enregistrer.Enabled = True
            Me.mnu_Supprimer.Enabled = False
            Me.mnu_Reactiver.Enabled = False
            lbl_ts_Annule.Visible = False
            ong_General.Enabled = True
            ong_Notes.Enabled = False
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False

        ElseIf Me._ModeSaisie = eModeSaisie.Modification Then
            bEtatModification = True
            Me.mnu_Enregistrer.Enabled = Not bAnnule
            Me.mnu_Supprimer.Enabled = Not bAnnule
            Me.mnu_Reactiver.Enabled = bAnnule And _oBag.UserProfile.Privilege.Get(ePrivilege.Option_réactiver_client_annulé)
            lbl_ts_Annule.Visible = bAnnule
            ong_General.Enabled = Not bAnnule
            ong_Notes.Enabled = Not bAnnule
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = Not bAnnule
        Else

            ' Any other mode is read-only, with no save, delete or reactivate. The tabs and the
            ' cancelled label still follow the annule flag.
            bEtatModification = True
            Me.mnu_Enregistrer.Enabled = False
            Me.mnu_Supprimer.Enabled = False
            Me.mnu_Reactiver.Enabled = False
            lbl_ts_Annule.Visible = bAnnule
            ong_General.Enabled = Not bAnnule
            ong_Notes.Enabled = Not bAnnule
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False
        End If

        ' The list shortcut buttons are off only in creation mode, so they stay enabled even for a
        ' cancelled company.
        Me.ts_btn_ListeActions.Enabled = bEtatModification
        Me.ts_btn_ListeConcurrents.Enabled = bEtatModification
        Me.ts_btn_ListeContact.Enabled = bEtatModification
        Me.ts_btn_ListeEtablissements.Enabled = bEtatModification
        Me.ts_btn_ListeFiliales.Enabled = bEtatModification
        Me.ts_btn_ListeOpportunites.Enabled = bEtatModification
        Me.ts_btn_ListePartenaires.Enabled = bEtatModification


        ''''''''''''''''''''''''
        'Toolbar
        Me.mnu_Enregistrer_Nouveau.Enabled = Me.mnu_Enregistrer.Enabled
        ' The save variants copy mnu_Enregistrer. These lines must come before the toolbar buttons
        ' below, which in turn copy these menu items.
        Me.mnu_Enregistrer_Fermer.Enabled = Me.mnu_Enregistrer.Enabled
        Me.btn_ts_Outils_Enregistrer.Enabled = Me.mnu_Enregistrer.Enabled
        Me.btn_ts_Outils_Enregistrer_Nouveau.Enabled = Me.mnu_Enregistrer_Nouveau.Enabled
        Me.btn_ts_Outils_Enregistrer_Fermer.Enabled = Me.mnu_Enregistrer_Fermer.Enabled
        Me.btn_ts_Outils_Supprimer.Enabled = Me.mnu_Supprimer.Enabled


        ''''''''''''''''''''''''
        'Onglets Principaux
        Me.ong_Detail.Enabled = Me.ong_General.Enabled
        ' ong_Detail follows the general tab, and the same flag goes to _Win_Meta.Enable_Controls,
        ' so those controls lock together with the general tab.
        _Win_Meta.Enable_Controls(Me.ong_General.Enabled)

        ' The memo menu follows the notes tab, so it is off in creation mode and for a cancelled
        ' company.
        Me.mnut_Memo.Enabled = Me.ong_Notes.Enabled

        ' Unlike the list buttons above, the list tabs depend only on the cancelled flag, not on
        ' the mode. In creation mode they stay enabled while their buttons are disabled.
        Me.ong_ListeOpportunites.Enabled = Not bAnnule
        Me.ong_ListeActions.Enabled = Not bAnnule
        Me.ong_ListeConcurrents.Enabled = Not bAnnule
        Me.ong_ListePartenaires.Enabled = Not bAnnule
        Me.ong_ListeContacts.Enabled = Not bAnnule
        Me.ong_ListeEtablissements.Enabled = Not bAnnule
        Me.ong_ListeFiliales.Enabled = Not bAnnule


        ''''''''''''''''''''''''
        'Menu Super Trace
        Me.mnut_Opportunites.Enabled = Not bAnnule
        ' The top-level menus for each list follow the same cancelled-only rule as the list tabs.
        Me.mnut_Actions.Enabled = Not bAnnule
        Me.mnut_Concurrents.Enabled = Not bAnnule
        Me.mnut_Partenaires.Enabled = Not bAnnule
        Me.mnut_Contacts.Enabled = Not bAnnule
        Me.mnut_Etablis.Enabled = Not bAnnule
        Me.mnut_Filiales.Enabled = Not bAnnule


        ''''''''''''''''''''''''
        'Droits Etablissements
        bGererEtabl = bModeModification
        ' Create and delete are enabled in Modification mode even for a cancelled company. In that
        ' case their tabs and top menus are already disabled above.
        mnu_NouveauEtablis.Enabled = bGererEtabl
        pop_ts_NouveauEtablis.Enabled = bGererEtabl
        btn_ts_Etablis_Nouveau.Enabled = bGererEtabl
        ' IIf evaluates both GetText calls and returns Object, hence CStr. The popup text and the
        ' toolbar tooltip copy the menu text, so they must be set after it.
        mnu_ModifierEtablis.Text = CStr(IIf(bGererEtabl, g_Local.GetText("_#0353", "Modifier un établissement"), g_Local.GetText("_#0354", "Consulter un établissement")))
        pop_ts_ModifierEtablis.Text = mnu_ModifierEtablis.Text
        btn_ts_Etablis_Modifier.ToolTipText = mnu_ModifierEtablis.Text
        mnu_SupprimerEtablis.Enabled = bGererEtabl
        pop_ts_SupprimerEtablis.Enabled = bGererEtabl
        btn_ts_Etablis_Supprimer.Enabled = bGererEtabl


        ''''''''''''''''''''''''
        'Droits Contacts    
        bGererContact = bModeModification
        ' Same pattern as for establishments: create and delete only in Modification mode, with
        ' the caption switching between "Modifier" and "Consulter".
        mnu_NouveauContact.Enabled = bGererContact
        pop_ts_NouveauContact.Enabled = bGererContact
        btn_ts_Contact_Nouveau.Enabled = bGererContact
        mnu_ModifierContact.Text = CStr(IIf(bGererContact, g_Local.GetText("_#0265", "Modifier un contact"), g_Local.GetText("_#0266", "Consulter un contact")))
        pop_ts_ModifierContact.Text = mnu_ModifierContact.Text
        btn_ts_Contact_Modifier.ToolTipText = mnu_ModifierContact.Text
        mnu_SupprimerContact.Enabled = bGererContact
        pop_ts_SupprimerContact.Enabled = bGererContact
        btn_ts_Contact_Supprimer.Enabled = bGererContact


        ''''''''''''''''''''''''
        'Droits Action    
        bGererAction = bModeModification
        ' Action rights use the same rule. Example: in read-only mode all three create entries are
        ' disabled and the caption reads "Consulter une action".
        mnu_NouveauAction.Enabled = bGererAction
        pop_ts_NouveauAction.Enabled = bGererAction
        btn_ts_Action_Nouveau.Enabled = bGererAction
        mnu_ModifierAction.Text = CStr(IIf(bGererAction, g_Local.GetText("_#0346", "Modifier une action"), g_Local.GetText("_#0347", "Consulter une action")))
        pop_ts_ModifierAction.Text = mnu_ModifierAction.Text
        btn_ts_Action_Modifier.ToolTipText = mnu_ModifierAction.Text
        mnu_SupprimerAction.Enabled = bGererAction
        pop_ts_SupprimerAction.Enabled = bGererAction
        btn_ts_Action_Supprimer.Enabled = bGererAction

        ' The state, priority and to-do submenus of the action popup follow the same right as
        ' creating and deleting actions.
        pop_ts_EtatAction.Enabled = bGererAction
        pop_ts_PrioriteAction.Enabled = bGererAction
        pop_ts_ActionAfaire.Enabled = bGererAction

        ''''''''''''''''''''''''
        'Droits Opportunites    
        bGererOppor = bModeModification
        ' Opportunity rights repeat the same Modification-only rule for the menu, popup and
        ' toolbar entries.
        mnu_NouveauOpportunite.Enabled = bGererOppor
        pop_ts_NouveauOpport.Enabled = bGererOppor
        btn_ts_Opport_Nouveau.Enabled = bGererOppor
        mnu_ModifierOpportunite.Text = CStr(IIf(bGererOppor, g_Local.GetText("_#0348", "Modifier une opportunité"), g_Local.GetText("_#0349", "Consulter une opportunité")))
        pop_ts_ModifierOpport.Text = mnu_ModifierOpportunite.Text
        btn_ts_Opport_Modifier.ToolTipText = mnu_ModifierOpportunite.Text
        mnu_SupprimerOpportunite.Enabled = bGererOppor
        pop_ts_SupprimerOpport.Enabled = bGererOppor
        btn_ts_Opport_Supprimer.Enabled = bGererOppor

        ''''''''''''''''''''''''
        'Droits Concurrent
        bGererConcur = bModeModification
        ' Competitors only switch their Modify caption here; no create or delete entries are
        ' toggled for them.
        mnu_ModifierConcurrent.Text = CStr(IIf(bGererConcur, g_Local.GetText("_#0356", "Modifier un concurrent"), g_Local.GetText("_#0357", "Consulter un concurrent")))
        pop_ts_ModifierConcurrent.Text = mnu_ModifierConcurrent.Text
        btn_ts_Concurrent_Modifier.ToolTipText = mnu_ModifierConcurrent.Text

        ' The partner caption is chosen from bGererOppor, which holds the same value as
        ' bModeModification.
        mnu_ModifierPartenaire.Text = CStr(IIf(bGererOppor, g_Local.GetText("_#0358", "Modifier un partenaire"), g_Local.GetText("_#0359", "Consulter un partenaire")))
        pop_ts_ModifierPartenaire.Text = mnu_ModifierPartenaire.Text
        btn_ts_Concurrent_Modifier.ToolTipText = mnu_ModifierPartenaire.Text

        ''''''''''''''''''''''''
        'Droits Memo
        bGererNote = bModeModification
        ' Memo creation and deletion follow the mode only. Because mnut_Memo follows the notes
        ' tab, a cancelled company in Modification mode still has these entries enabled under a
        ' disabled top menu.
        mnu_NouveauMemo.Enabled = bGererNote
        pop_ts_nouveauMemo.Enabled = bGererNote
        btn_ts_Memo_Nouveau.Enabled = bGererNote

        mnu_ModifierMemo.Text = CStr(IIf(bGererNote, g_Local.GetText("_#0267", "Modifier une note"), g_Local.GetText("_#0268", "Consulter une note")))
        pop_ts_ModifierMemo.Text = mnu_ModifierMemo.Text
        btn_ts_Memo_Modifier.ToolTipText = mnu_ModifierMemo.Text

        mnu_SupprimerMemo.Enabled = bGererNote
        pop_ts_SupprimerMemo.Enabled = bGererNote
        btn_ts_Memo_Supprimer.Enabled = bGererNote

    End Sub
#End Region

#End Region


End Class
