Option Strict Off
Option Explicit On

Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmDetailAction
    Inherits System.Windows.Forms.Form

#Region " Data Members "

    'dataset thématique pour les listes

    'Paramètre(s) pour forcer le formulaire lors de l'ouverture

    'Couche application

    'Fenêtre Mémo attachée au formulaire

    'Gestionnaire de contrôles VSNet

    'Type d'action choisi

    'Mode de saisie du formulaire
    'Ecran courant du formulaire : 3 états (0 = Agenda / 1 = onglet Général / 2 = Onglet Détail
    'Flag indiquant que le formulaire est prêt
    'Flags indiquant la provenance du plug du formulaire
    'Retour de la selection du type d'action


    'interface de navigation

#End Region

#Region " Windows Form Designer generated code "

#End Region

#Region " Gestion de la saisie "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Initialisation de la saisie d'une action
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Function Action_Saisie_Initialiser() As Boolean

        Dim l_Message As String
        Dim l_Libelle As String

        ' Creation needs at least one action type for the picker. The check runs before the cursor
        ' or layout change, so nothing has to be restored on this exit.
        If g_AppCache.ds_TypeAction.crmp_type_action.Rows.Count = 0 Then
            l_Libelle = g_Local.GetText("_#0253", "Création d'une action")
            l_Message = g_Local.GetText("_#0058", "Création impossible") & " : " & g_Local.GetText("_#0254", "La table des types d'action est vide")
            MsgBox(l_Message, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, l_Libelle)
            Return False
        End If

        Cursor.Current = Cursors.WaitCursor
        Me.SuspendLayout()

        'Protection du gestionnaire de dessin
        _FormulaireCharge = False

        'Initialisation du détail 
        _App_Action.New_Detail_Action(ds_DetailAction)

        ' Row 0 is used as the action being edited, so New_Detail_Action must leave one row in the
        ' table.
        row_DetailAction = CType(ds_DetailAction.crmd_action.Rows(0), dsAction0.crmd_actionRow)
        ' Both the creator and the assigned user default to the current user.
        row_DetailAction.id_user_creation = g_WinUser.ID_User
        row_DetailAction.id_user_action = g_WinUser.ID_User

        'Valorisation de la cible si on vient d'un autre formulaire
        If _FormulaireSocieteForcee Then
            row_DetailAction.id_societe = _Id_Societe_Forcee
            ' The site is replaced only when a positive id was forced. Otherwise it keeps the
            ' value set by New_Detail_Action.
            If _Id_Etablis_Force > 0 Then row_DetailAction.id_etablissement = _Id_Etablis_Force
        End If
        If _FormulaireContactForce Then
            row_DetailAction.id_contact = _Id_Contact_Force
        End If
        If _FormulaireOpportForce Then
            row_DetailAction.id_opport = _Id_Opport_Force
        End If

        'Chargement de l'opportunité
        Opport_Charger()


        Me.Text = g_Local.GetText("_#0255", "Nouvelle Action")  'Titre du formulaire
        ' Creation mode must be set before the type picker opens: the picker shows the "new
        ' action" title only in this mode.
        _ModeSaisie = eModeSaisie.Creation

        'Affichage des dates et des flèches
        Formulaire_Afficher_Icones_Labels()
        Navigation_Agencer()

        'Agencement du formulaire et activation de l'onglet visible
        Formulaire_Agencer()
        ChangementAffichage_Creation()

        Me.ResumeLayout()

        'Affichage du formulaire
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        ElseIf Not Me.Visible Then
            Me.Show()
        End If

        'Fin de modif curseur
        Cursor.Current = Cursors.Default

        'Remise à 'Top' de la fenetre active
        Me.BringToFront()
        ' Lets the form paint before the modal type picker takes over.
        Application.DoEvents()

        '!!! Choix du type d'action d'origine
        '------------------------------------------------------------
        Action_Choisir_Type_Action(p_Flag_Type_action_Creation:=True)
        ' Cancelling the type choice abandons the unsaved new action and hides the form. Nothing
        ' is written to the database.
        If _Retour_dialog_Type_action <> Windows.Forms.DialogResult.OK Then
            Action_Saisie_Abandonner()
            Me.Hide()
            Return False
        End If
        ' The cursor was reset before the picker opened, so the wait cursor is set again for the
        ' remaining loading.
        Cursor.Current = Cursors.WaitCursor


        'Initialisation des autres données du formulaire
        'Mémo (doit être instancié avant chargement des compléments)
        _Win_Memo.Init_Liste()

        'Compléments
        Action_Saisie_Charger_Complements()
        ' The lists are filtered after the complements are loaded, as in Action_Saisie_Charger.
        Formulaire_Filtrer_Listes()

        'Réinitialisation de l'indicateur de premier affichage
        _FormulaireCharge = True

        'Positionnement sur le premier enregistrement : Force l'affichage
        Me.BindingContext(ds_DetailAction.crmd_action).Position = 0

        ' The picker lock is applied after the binding position is set, so it sees the displayed
        ' row.
        Formulaire_Verrouiller_Picker()


        'Activation du champ objet
        If _EcranCourant = ECRAN_GENERAL Then
            ' Focus goes to the subject field only when the Detail tab is current.
            Me.ActiveControl = txt_Objet
            txt_Objet.Focus()
        End If

        'Fin
        Cursor.Current = Cursors.Default
        Return True

    End Function
    Private Function Action_Saisie_Charger(ByVal p_Depuis_LivreBord As Boolean) As Boolean

        Cursor.Current = Cursors.WaitCursor
        Me.SuspendLayout()

        _FormulaireCharge = False
        ' The key comes from history when p_Depuis_LivreBord is set, otherwise from current
        ' navigation. The history is written further down only when the key did not come from it,
        ' so replaying history adds no entry.
        _App_Action.Fill_Detail_Action(ds_DetailAction, _oNavigation.GetCurrentKey(p_Depuis_LivreBord))
        ' This exit restores layout and cursor itself, because the normal end of the method is
        ' skipped.
        If ds_DetailAction.crmd_action.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Action' not found", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Me.ResumeLayout()
            Cursor.Current = Cursors.Default
            Return False
        End If

        row_DetailAction = CType(ds_DetailAction.crmd_action.Rows(0), dsAction0.crmd_actionRow)

        'Chargement de l'opportunité
        Opport_Charger()

        'Chargement du mémo associé 
        _Win_Memo.Charger_Liste(row_DetailAction.id_action)

        'Compléments
        Action_Saisie_Charger_Complements()
        Formulaire_Filtrer_Listes()

        'Mode de saisie
        _ModeSaisie = IIf(_oBag.UserProfile.Privilege.ModificationAutorisee, _
                            eModeSaisie.Modification, _
                            eModeSaisie.Consultation)

        'Réinitialisation de l'indicateur de premier affichage
        _FormulaireCharge = True

        'Positionnement sur le premier enregistrement : Force l'affichage
        Me.BindingContext(ds_DetailAction.crmd_action).Position = 0

        ' !!! Gestion du livre de bord
        If p_Depuis_LivreBord = False Then _oNavigation.LivreBord_Write()

        '!!! Affichage des icones, des dates et des flèches
        Navigation_Agencer()
        Formulaire_Afficher_Icones_Labels()
        ' The dates are shown after the icons, in the same order as after a create.
        Formulaire_Afficher_dates()
        Formulaire_Verrouiller_Picker()
        Formulaire_Titrer()

        'Agencement du formulaire et activation de l'onglet visible
        Formulaire_Agencer()

        'Activation du champ objet
        If _EcranCourant = ECRAN_GENERAL Then
            Me.ActiveControl = txt_Objet
            txt_Objet.Focus()
        End If

        'Affichage du formulaire
        Me.ResumeLayout()

        Cursor.Current = Cursors.Default

        Return True

    End Function
    Private Sub Action_Saisie_Charger_Complements()

        txt_User_action.BoxText = _App_User.Get_Nom_Prenom_User(ds_ListeUser, CInt(row_DetailAction.id_user_action))
        ' The close user is null until the action is closed. It is checked first because the typed
        ' accessor cannot be read on a null.
        If row_DetailAction.Isid_user_clotureNull Then
            txt_User_cloture.BoxText = ""
        Else
            txt_User_cloture.BoxText = _App_User.Get_Nom_Prenom_User(ds_ListeUser, CInt(row_DetailAction.id_user_cloture))
        End If
        txt_recap_User_creation.BoxText = _App_User.Get_Nom_Prenom_User(ds_ListeUser, CInt(row_DetailAction.id_user_creation))

        ' The recap fields reuse the names already looked up instead of querying again.
        txt_recap_User_action.BoxText = txt_User_action.BoxText
        txt_recap_User_cloture.BoxText = txt_User_cloture.BoxText

        txt_Lib_Societe.BoxText = _App_Societe.Get_Lib_Societe(ds_ListeSociete, row_DetailAction.id_societe)
        txt_Lib_Etablis.BoxText = _App_Etablis.Get_Lib_Etablis(row_DetailAction.id_etablissement)
        txt_Lib_contact.BoxText = _App_Contact.Get_Nom_Prenom_Contact(ds_ListeContact, row_DetailAction.id_contact)

    End Sub
    ''' <summary>
    ''' Runs only after a successful create. Switching to Modification makes the next save an
    ''' update, and the new id becomes the current navigation key and the memo key.
    ''' </summary>
    Private Sub Action_Saisie_Basculer_Creation_Modif()

        '!!! On passe en mode modif
        _ModeSaisie = eModeSaisie.Modification

        '!!! Gestion du livre de bord
        _oNavigation.Index = _oNavigation.Add(row_DetailAction.id_action)
        ' The new id was made current just above, so the history entry records the action just
        ' created.
        _oNavigation.LivreBord_Write()

        'Champ clé du Mémo
        _Win_Memo.Id_Cle = row_DetailAction.id_action

        '!!! Affichage des icones, des dates et des flèches
        Formulaire_Filtrer_Listes()
        Navigation_Agencer()

        'Agencement du formulaire et activation de l'onglet visible
        ChangementAffichage_general()
        Formulaire_Afficher_Icones_Labels()
        Formulaire_Afficher_dates()
        Formulaire_Agencer()

        Formulaire_Verrouiller_Picker()

    End Sub
    ''' <summary>
    ''' The General tab is checked before the Detail tab, and the Detail tab is not checked when the
    ''' General tab fails.
    ''' </summary>
    Private Function Action_Saisie_Valider() As Boolean
        ' Validation de la saisie

        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(ong_General.Controls) Then
            Return False
        End If
        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(ong_Detail.Controls) Then
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Returns True whenever nothing is left to save: form inactive or abandoned, read-only mode,
    ''' no pending changes, or the user declined. Returns False only when validation or the data
    ''' layer fails. Declining or read-only mode also abandons the edit, so later calls return True
    ''' at once.
    ''' </summary>
    Private Function Action_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        Dim l_Message As String
        Dim l_Libelle As String
        Dim l_Etat_Ok As Boolean

        'Si formulaire inactif ==> on n'enregistre pas
        If _ModeSaisie = eModeSaisie.Abandon Or _ModeSaisie = eModeSaisie.Inactive Then Return True

        'Si formulaire en consultation ==> on n'enregistre pas
        If _ModeSaisie = eModeSaisie.Consultation Then
            ' Read-only mode discards pending edits instead of saving them.
            Action_Saisie_Abandonner()
            Return True
        End If

        ' Validation de la saisie
        If Not Action_Saisie_Valider() Then Return False

        ' Fin edition 
        Me.BindingContext(ds_DetailAction.crmd_action).EndCurrentEdit()

        If _ModeSaisie = eModeSaisie.Creation Then

            'Demande de confirmation de l'enregistrement
            If p_Confirmer Then
                l_Libelle = g_Local.GetText("_#0253", "Création d'une action")
                l_Message = g_Local.GetText("_#0256", "Voulez-vous enregistrer la nouvelle action %1 ?", row_DetailAction.objet)
                If MsgBox(l_Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo, l_Libelle) = MsgBoxResult.No Then
                    Action_Saisie_Abandonner()
                    Return True
                End If
            End If

            'Creation de l'action
            l_Etat_Ok = Action_Data_Creer()
            ' Switching to edit mode happens only if the insert succeeded; on failure the form
            ' stays in creation mode.
            If l_Etat_Ok Then Action_Saisie_Basculer_Creation_Modif()

        Else

            'Si pas de modif... on ignore l'enregistrement
            If Not CalreVo.Kernel.DatasetTools.HasChanges(ds_DetailAction) Then Return True

            'Demande de confirmation de l'enregistrement
            If p_Confirmer Then
                l_Libelle = g_Local.GetText("_#0257", "Modification d'une action")
                l_Message = g_Local.GetText("_#0258", "Voulez-vous enregistrer les modifications apportées à l'action %1 ?", row_DetailAction.objet)
                If MsgBox(l_Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo, l_Libelle) = MsgBoxResult.No Then
                    Action_Saisie_Abandonner()
                    Return True
                End If
            End If

            'Modif de l'action
            l_Etat_Ok = Action_Data_Modifier()

        End If

        ' The title is refreshed only after a successful save.
        If l_Etat_Ok Then Formulaire_Titrer()

        'Retourne l'état d'action (caractère OK de l'opération)
        Return l_Etat_Ok

    End Function
    ''' <summary>
    ''' Changes one column of an action straight from a list row without opening it here. It reloads
    ''' the action into its own dataset, applies the value to both rows, saves, then accepts or
    ''' rolls back the list row to match the outcome.
    ''' </summary>
    Public Sub Action_Externe_ModifRapide(ByVal p_Row_Liste As dsAction1.crmd_actionRow, _
                                          ByVal p_Colonne As String, _
                                          ByVal p_Valeur As Object)

        Dim l_Ds As New dsAction0
        ' Date.MaxValue stands in for a missing date when the delay is computed, here and for the
        ' due date.
        Dim l_Date_Action As Date = Date.MaxValue
        Dim l_Date_Echeance As Date = Date.MaxValue
        l_Ds.crmd_action.IdentifyColumns()

        'Si le formulaire est ouvert sur l'action concernée ==> Pas de modif et message
        If (Me.Visible = True) AndAlso (Not row_DetailAction Is Nothing) AndAlso _
         (p_Row_Liste.id_action = row_DetailAction.id_action) Then
            ' The action is open and visible in this form, so a quick change would bypass its
            ' pending edits; the change is refused.
            Dim l_Libelle As String = g_Local.GetText("_#0259", "Modification de l'action %1", row_DetailAction.objet)
            Dim l_Message As String = g_Local.GetText("_#0059", "Modification impossible") & " : " & _
                                      g_Local.GetText("_#0260", "Cet élément est ouvert dans un autre formulaire.")
            MsgBox(l_Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, l_Libelle)
            Return
        End If

        _App_Action.Fill_Detail_Action(l_Ds, p_Row_Liste.id_action)
        Dim l_Row_Action As dsAction0.crmd_actionRow = l_Ds.crmd_action(0)

        Select Case p_Colonne

            Case "id_etat_action"

                ' The state change can set or clear the start date, closing date and closing user.
                ' Each is copied to the list row, nulls included, so the list matches what is
                ' saved.
                _App_Action.Change_Type_action(l_Row_Action, CType(p_Valeur, Integer))
                With p_Row_Liste
                    .id_etat_action = l_Row_Action.id_etat_action
                    If l_Row_Action.Isdate_debut_encoursNull() Then
                        .Setdate_debut_encoursNull()
                    Else
                        .date_debut_encours = l_Row_Action.date_debut_encours
                    End If
                    If l_Row_Action.Isdate_clotureNull() Then
                        .Setdate_clotureNull()
                    Else
                        .date_cloture = l_Row_Action.date_cloture
                    End If
                    If l_Row_Action.Isid_user_clotureNull() Then
                        .Setid_user_clotureNull()
                    Else
                        .id_user_cloture = l_Row_Action.id_user_cloture
                    End If

                    If Not .Isdate_actionNull Then l_Date_Action = .date_action
                    If Not .Isdate_echeanceNull Then l_Date_Echeance = .date_echeance
                    ' The delay depends on the state, so it is recomputed after the state change.
                    .retard = _App_Action.Calculer_Retard_Action(.id_etat_action, l_Date_Action, l_Date_Echeance)
                End With

            Case "id_priorite"

                l_Row_Action.id_priorite = CType(p_Valeur, System.Byte)
                p_Row_Liste.id_priorite = CType(p_Valeur, System.Byte)

            Case "date_action"

                ' The delay also depends on the action date, so it is recomputed here too.
                l_Row_Action.date_action = CType(p_Valeur, Date)
                p_Row_Liste.date_action = CType(p_Valeur, Date)
                With p_Row_Liste
                    If Not .Isdate_actionNull Then l_Date_Action = .date_action
                    If Not .Isdate_echeanceNull Then l_Date_Echeance = .date_echeance
                    .retard = _App_Action.Calculer_Retard_Action(.id_etat_action, l_Date_Action, l_Date_Echeance)
                End With

            Case Else

                ' The update below still runs for an unknown column, with no field changed.
                MsgBox("Internal Error : FastUpdate " & p_Colonne & " not found", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)

        End Select

        'Update
        If _App_Action.Update_Detail_Action(l_Ds) Then

            p_Row_Liste.AcceptChanges()

        Else

            ' RejectChanges undoes the values written to the list row above, so the list keeps
            ' showing what is stored.
            p_Row_Liste.RejectChanges()

            Dim l_Libelle As String = g_Local.GetText("_#0259", "Modification de l'action %1", l_Row_Action.objet)
            Dim l_Message As String = g_Local.GetText("_#0059", "Modification impossible") & " : " & _
                                      _App_Action.ErrorMsg
            MsgBox(l_Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, l_Libelle)

        End If

    End Sub
    ''' <summary>
    ''' Deleting the action this form shows goes through Action_Saisie_Supprimer, which also moves
    ''' navigation and reloads or hides. Any other id is confirmed and deleted here, and removed
    ''' from navigation.
    ''' </summary>
    Public Function Action_Externe_Supprimer(ByVal p_Id_Action As Integer, ByVal p_Objet As String) As Boolean

        Dim l_Flag_Action_Ouverte As Boolean = False

        If Not row_DetailAction Is Nothing Then
            l_Flag_Action_Ouverte = (p_Id_Action = row_DetailAction.id_action)
        End If

        If l_Flag_Action_Ouverte Then

            Return Action_Saisie_Supprimer()

        Else

            Dim l_Message As String = g_Local.GetText("_#0261", "%1 va être supprimé de la liste des actions.", p_Objet) & vbNewLine & _
                                      g_Local.GetText("_#0044", "Confirmez-vous ?")
            Dim l_Libelle As String = g_Local.GetText("_#0262", "Suppression d'une action")
            ' Answering No returns False with nothing deleted.
            If MsgBox(l_Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, l_Libelle) = MsgBoxResult.No Then Return False

            If Action_Data_Supprimer(p_Id_Action) Then

                'MAJ des autres formulaires
                Me.TopMost = True
                ' TopMost keeps this form above the other screens while they refresh, then it is
                ' brought back to front.
                Action_Rafraichir_Autres_formulaires()
                Me.TopMost = False
                Me.BringToFront()

                'Livre de bord & Navigation
                _oNavigation.RemoveKey(p_Id_Action)
                Navigation_Agencer()

                Return True

            Else

                'Echec
                Return False

            End If

        End If

    End Function
    Private Function Action_Saisie_Supprimer() As Boolean

        Dim l_Libelle As String
        Dim l_Message As String

        'Confirmation de la suppression
        Dim l_id_action As Integer = row_DetailAction.id_action
        l_Message = g_Local.GetText("_#0261", "%1 va être supprimé de la liste des actions.", row_DetailAction.objet) & vbNewLine & _
                    g_Local.GetText("_#0044", "Confirmez-vous ?")
        l_Libelle = g_Local.GetText("_#0262", "Suppression d'une action")
        ' Answering No returns False with nothing deleted.
        If MsgBox(l_Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, l_Libelle) = MsgBoxResult.No Then Return False

        'Suppression de l'action en base
        If Not Action_Data_Supprimer(row_DetailAction.id_action) Then Return False

        'Suppression en cache si OK
        Action_Saisie_Abandonner()


        'Gestion de la navigation
        '------------------------
        If Not _oNavigation.RemoveCurrentKey Then
            ' When RemoveCurrentKey returns False the form is hidden; otherwise the action now
            ' current in navigation is loaded.
            Me.Hide()
        Else
            Action_Saisie_Charger(False)
        End If

        Return True

    End Function
    Private Function Action_Saisie_Reactiver() As Boolean

        If Not Action_Data_Reactiver(row_DetailAction.id_action) Then Return False

        ' Pending edits are cancelled first, so the reload shows the stored reactivated action.
        Action_Saisie_Abandonner()
        Action_Saisie_Charger(False)

        'OK
        Return True

    End Function
    Private Sub Action_Saisie_Abandonner()
        ' Abandon mode makes later save calls return True without writing anything.
        Me.BindingContext(ds_DetailAction.crmd_action).CancelCurrentEdit()
        _ModeSaisie = eModeSaisie.Abandon
    End Sub
    ''' <summary>
    ''' _FormulaireCharge is cleared while the database is written and set again on both success and
    ''' failure.
    ''' </summary>
    Private Function Action_Data_Creer() As Boolean

        Dim l_Message As String
        Dim l_Libelle As String

        ' Creation (et update pour les modifications faites dans le forward)
        _FormulaireCharge = False
        If _App_Action.Add_Detail_Action(ds_DetailAction) Then
            ' AcceptChanges clears the pending state, so a later save finds no changes and skips
            ' the update.
            ds_DetailAction.AcceptChanges()

            'Rafraichissement de toutes les listes dépendantes de la Société dans les autres formulaires
            Action_Rafraichir_Autres_formulaires()

            _FormulaireCharge = True
            Return True

        Else

            'Gestion d'erreur
            l_Libelle = g_Local.GetText("_#0253", "Création d'une action")
            l_Message = g_Local.GetText("_#0058", "Création impossible") & " : " & _
                        _App_Action.ErrorMsg
            MsgBox(l_Message, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, l_Libelle)

            _FormulaireCharge = True
            Return False

        End If

    End Function
    Private Function Action_Data_Modifier() As Boolean

        ' Mise a jour des données
        Dim l_Message As String
        Dim l_Libelle As String

        ' Mise à jour dans la base
        _FormulaireCharge = False
        If _App_Action.Update_Detail_Action(ds_DetailAction) Then
            ' Same reason: once accepted, a repeated save is skipped as unchanged.
            ds_DetailAction.AcceptChanges()

            'Rafraichissement de toutes les listes dépendantes de la Société dans les autres formulaires
            Action_Rafraichir_Autres_formulaires()

            _FormulaireCharge = True
            Return True

        Else

            l_Libelle = g_Local.GetText("_#0257", "Modification d'une action")
            l_Message = g_Local.GetText("_#0059", "Modification impossible") & " : " & _
                        _App_Action.ErrorMsg
            MsgBox(l_Message, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, l_Libelle)

            _FormulaireCharge = True
            Return False

        End If

    End Function
    Private Function Action_Data_Supprimer(ByVal p_Id_Action As Integer) As Boolean

        'Suppression de l'action
        _FormulaireCharge = False
        ' On failure the row is left as it is and the other screens are not refreshed.
        If Not _App_Action.Remove_Action(p_Id_Action) Then

            'Gestion d'erreur
            Dim l_Libelle As String = g_Local.GetText("_#0262", "Suppression d'une action")
            Dim l_Message As String = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_Action.ErrorMsg
            MsgBox(l_Message, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, l_Libelle)
            _FormulaireCharge = True
            Return False

        End If

        'Annulation de l'action 
        If Not row_DetailAction Is Nothing AndAlso row_DetailAction.id_action = p_Id_Action Then row_DetailAction.annule = True

        'Rafraichissement de toutes les listes dépendantes de la Société dans les autres formulaires
        Action_Rafraichir_Autres_formulaires()

        'OK
        _FormulaireCharge = True
        Return True

    End Function
    Private Function Action_Data_Reactiver(ByVal p_Id_Action As Integer) As Boolean

        _FormulaireCharge = False
        ' On failure the row is left as it is and the other screens are not refreshed.
        If Not _App_Action.UnRemove_Action(p_Id_Action) Then

            'Gestion d'erreur
            Dim l_Libelle As String = g_Local.GetText("_#0263", "Réactivation d'une action")
            Dim l_Message As String = g_Local.GetText("_#0264", "Réactivation impossible") & " : " & _App_Action.ErrorMsg
            MsgBox(l_Message, MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, l_Libelle)
            _FormulaireCharge = True
            Return False
        End If


        'MAJ & repositionnement
        If Not row_DetailAction Is Nothing Then row_DetailAction.annule = False

        'Rafraichissement de toutes les listes dépendantes de la Société dans les autres formulaires
        Action_Rafraichir_Autres_formulaires()

        'OK
        _FormulaireCharge = True
        Return True

    End Function
    ''' <summary>
    ''' The main form is always refreshed; each detail form only when an instance exists.
    ''' </summary>
    Public Sub Action_Rafraichir_Autres_formulaires()

        'Rafraichissement de toutes les listes dépendantes de la Société dans les autres formulaires
        frmMain.DefInstance.Action_Externe_Rafraichir_Liste()
        If Not frmDetailSociete.DefInstance Is Nothing Then _
           frmDetailSociete.DefInstance.Action_Externe_Rafraichir_Liste()
        If Not frmDetailEtablis.DefInstance Is Nothing Then _
           frmDetailEtablis.DefInstance.Action_Externe_Rafraichir_Liste()
        If Not frmDetailGroupe.DefInstance Is Nothing Then _
           frmDetailGroupe.DefInstance.Action_Externe_Rafraichir_Liste()
        If Not frmDetailContact.DefInstance Is Nothing Then _
           frmDetailContact.DefInstance.Action_Externe_Rafraichir_Liste()
        If Not frmDetailOpport.DefInstance Is Nothing Then _
           frmDetailOpport.DefInstance.Action_Externe_Rafraichir_Liste()

    End Sub
    ''' <summary>
    ''' Opens the type picker as a modal dialog over the General tab. With
    ''' p_Flag_Type_action_Creation the whole row is re-initialised from the chosen type; otherwise
    ''' only the type, family and received flag change and the dates keep their values.
    ''' </summary>
    Private Sub Action_Choisir_Type_Action(ByVal p_Flag_Type_action_Creation As Boolean)

        'Type de 'picker' de type d'action
        Dim ofr As New frmPickerTypeAction
        Dim oRect As New Rectangle

        ' The window buttons are hidden while the picker is open and restored after it closes.
        ControlBox = False

        '!!! Si on dépasse à gauche, on décale
        If Me.Left + Me.Width > Screen.PrimaryScreen.WorkingArea.Right Then
            ' Keeps the form inside the primary screen's working area before the picker is placed
            ' over it. Example: working area right edge 1920, Left 1500, Width 600 gives Left 1320.
            Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        End If
        '!!! Si on dépasse en bas, on décale
        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Bottom Then
            Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
        End If

        'Positionne le 'picker' au dessus du panel de choix de statut qui 'dépasse' largement
        With ofr
            .StartPosition = FormStartPosition.Manual

            oRect = Me.RectangleToScreen(Me.ClientRectangle)
            ' Screen position of the client area plus the tab control and page offsets puts the
            ' picker over the General tab.
            .Left = oRect.X + ongr_Action.Left + ong_General.Left + 7 'borduure gauche
            .Top = oRect.Y + ongr_Action.Top + ong_General.Top + 48 'Titre + onglets + marge haute

            'Initialisation du 'picker'
            ._Id_choix_Famille_action = row_DetailAction.id_famille_action
            If _ModeSaisie = eModeSaisie.Creation Then .Text = g_Local.GetText("_#0255", "Nouvelle Action")
            If Not .Formulaire_Configurer Then
                _Retour_dialog_Type_action = Windows.Forms.DialogResult.Cancel
                .Dispose()
                ControlBox = True
                Exit Sub
            End If

            'Affiche le formulaire 'picker' et attends le retour
            _Retour_dialog_Type_action = .ShowDialog
            If _Retour_dialog_Type_action = Windows.Forms.DialogResult.OK Then
                'Recuperation de la ligne du type d'action
                If p_Flag_Type_action_Creation Then
                    'Reinitialisation de l'action
                    _App_Action.Init_Action_from_Type_action(row_DetailAction, ._row_TypeAction_Choisi)
                    'La date d'action (si forcée) doit être repositionnée ici
                    If _FormulaireDateActionForcee Then row_DetailAction.date_action = _Date_Action_Forcee
                Else
                    'Changement de type d'action
                    row_DetailAction.id_type_action = ._row_TypeAction_Choisi.id_type_action
                    ' Along with the type id, only the family and the received flag are copied
                    ' from the chosen type.
                    row_DetailAction.id_famille_action = ._row_TypeAction_Choisi.id_famille_action
                    row_DetailAction.recu = ._row_TypeAction_Choisi.recu
                End If

                ' The date boxes are filled by hand from the row, and a null date clears its box.
                dat_date_action.BoxDate = row_DetailAction.date_action

                If row_DetailAction.Isdate_debut_encoursNull Then
                    dat_Date_debut.SetNullDate()
                Else
                    dat_Date_debut.BoxDate = row_DetailAction.date_debut_encours
                End If
                If row_DetailAction.Isdate_echeanceNull Then
                    dat_Date_echeance.SetNullDate()
                Else
                    dat_Date_echeance.BoxDate = row_DetailAction.date_echeance
                End If
                If row_DetailAction.Isdate_clotureNull Then
                    dat_Date_cloture.SetNullDate()
                Else
                    dat_Date_cloture.BoxDate = row_DetailAction.date_cloture
                End If

                'Redessin des icones
                Formulaire_Afficher_Icones_Labels()
                Formulaire_Afficher_dates()

            End If

            'Fermeture de la fenetre de choix
            ' -------------------------------
            .Dispose()
            ' The picker is disposed before the window buttons come back.
            ControlBox = True

        End With

    End Sub

#End Region

#Region " Gestion Opportunité "

    Private Sub Opport_Charger()

        Dim l_Rtn As eAppRetour
        Dim l_DsOpport As New dsOpport0

        txt_Lib_opport.BoxText = ""
        ' An id of 0 still loads the opportunity; the zoom button below is enabled only for a
        ' positive id that loaded correctly.
        If row_DetailAction.id_opport >= 0 Then
            l_Rtn = _App_Opport.Fill_Detail_Opport(l_DsOpport, row_DetailAction.id_opport)
            txt_Lib_opport.BoxText = _App_Opport.Result_Objet
        End If

        'Adaptation du formulaire (droit de navigation + gestion du picto zoom)
        If Not _oBag.UserProfile.Privilege.VoirListeOpportunites Then
            ' Without the privilege to view opportunities, both buttons are disabled whatever the
            ' id.
            txt_Lib_opport.LbtnEnabled = False
            txt_Lib_opport.RbtnEnabled = False
        Else
            txt_Lib_opport.LbtnEnabled = (row_DetailAction.id_opport > 0) AndAlso (l_Rtn = eAppRetour.AppOk)
            txt_Lib_opport.RbtnEnabled = True
        End If

    End Sub

#End Region

#Region " Gestion cross-formulaire "

    'ETABLIS
    '########
    Public Sub Etablis_plug_formulaire_detail()

        ' Creates the site form once when no instance exists, then hands it this form's company,
        ' contact and recent-item datasets. The shared datasets are the same objects, so both
        ' forms see the same data. The site and opportunity lists are set to Nothing.
        Dim f As frmDetailEtablis

        If frmDetailEtablis.DefInstance Is Nothing Then
            f = New frmDetailEtablis
            f.Formulaire_Initialiser(_oBag)
        End If

        With frmDetailEtablis.DefInstance
            'Forçage DS en lecture directe
            .ds_ListeEtablis = Nothing
            .ds_ListeContact = Me.ds_ListeContact
            .ds_ListeSociete = Me.ds_ListeSociete
            .ds_ListeRecents = Me.ds_ListeRecents
            .ds_ListeOpport_Soc = Nothing
        End With

    End Sub
    ''' <summary>
    ''' DefInstance is read without a Nothing check, so the site form must already exist. A
    ''' minimized form is only restored, not shown again.
    ''' </summary>
    Public Sub Etablis_show_formulaire_detail()

        With frmDetailEtablis.DefInstance
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With

    End Sub

#End Region

End Class
