' Application-layer logic for CRM actions. It loads action lists and single action records through
' claDataAction, then computes a lateness score and per-row visibility flags from the user
' profile's privileges. Inserts, updates, logical removals and restores each run inside one
' g_DataLayer transaction that is rolled back when any rule, trace or write fails. Lateness is
' measured against _Today and _Now, and every public entry that computes it refreshes both first.
' The configurable list path first requires the id columns that derived labels need and merges the
' caller's filter with a privilege SQL clause. It then fetches the rows, adds label and lateness
' columns from claAppCache, and can keep only the late rows.
Imports ReflexClient.DataLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports System.Windows.Forms

Public Class claAppAction

    ''' <summary>
    ''' Session bag whose UserProfile supplies the user and environment ids, the commercial and
    ''' follow-up ids, and the team lists read by the visibility rules.
    ''' </summary>
    Private _oBag As claBag
    ''' <summary>
    ''' Data access for actions, built for the environment and context given to the constructor; it
    ''' also carries the last query text and the count for the list paths.
    ''' </summary>
    Private _DataAction As claDataAction
    ''' <summary>
    ''' Writes the modification trace (addition, extracted changes, logical removal and restore)
    ''' inside the same transaction as the data write.
    ''' </summary>
    Private _AppModif As claAppModif
    ''' <summary>
    ''' Source of the fixed labels (family, priority, state, received or emitted, relation type,
    ''' potential) used to decorate list rows and pickers.
    ''' </summary>
    Private _AppCache As claAppCache

    ''' <summary>
    ''' Toutes makes every row visible and removes the privilege SQL clause; Equipe extends both the
    ''' flags and the SQL to the user's team.
    ''' </summary>
    Private _Option_Toutes As Boolean
    Private _Option_Equipe As Boolean
    Private _Id_env, _Id_user As Integer

    Private _ErrorMsg As String = ""
    ''' <summary>
    ''' f_Calculer_Retard reads these without setting them, so each public caller assigns both
    ''' before scoring any row; left at the default Date value, no date could be earlier and nothing
    ''' would look late.
    ''' </summary>
    Private _Today, _Now As Date ' Pour éviter d'appeler DateTimeTools.nowinminutes sans arrêt

    ''' <summary>
    ''' Ids and privileges are read once here, so a later change on the profile is not seen by this
    ''' instance.
    ''' </summary>
    Sub New(ByVal p_Bag As claBag, ByVal p_Id_contexte As eSchemaContexteAction)
        _oBag = p_Bag
        _Id_env = p_Bag.UserProfile.Id_Env
        _Id_user = p_Bag.UserProfile.Id_User
        _DataAction = New claDataAction(_Id_env, p_Id_contexte)
        _AppModif = New claAppModif()
        _AppCache = New claAppCache(_Id_env, _Id_user, True)
        ' Privilege lookups happen after the data objects are built and are kept as plain booleans
        ' for the filter methods.
        _Option_Toutes = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_actions_toutes)
        _Option_Equipe = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_actions_de_mon_équipe)
    End Sub

    ''' <summary>
    ''' Pushed to the data layer on each configurable-list query by f_ListeParam_Parametrer_Data.
    ''' </summary>
    Public Property ListeParam_InclureAnnules() As Boolean
        Get
            Return _ListeParam_InclureAnnules
        End Get
        Set(ByVal Value As Boolean)
            _ListeParam_InclureAnnules = Value
        End Set
    End Property
    Private _ListeParam_InclureAnnules As Boolean = False

    ''' <summary>
    ''' When True, the configurable list requires the date and state columns, scores each row and
    ''' keeps only rows whose retard is above zero.
    ''' </summary>
    Public Property ListeParam_EnRetard() As Boolean
        Get
            Return _ListeParam_EnRetard
        End Get
        Set(ByVal Value As Boolean)
            _ListeParam_EnRetard = Value
        End Set
    End Property
    Private _ListeParam_EnRetard As Boolean = False

    ''' <summary>
    ''' Set by the rule checks and trace failures of the write methods, and cleared at the start of
    ''' each of them.
    ''' </summary>
    Public ReadOnly Property ErrorMsg() As String
        Get
            ErrorMsg = _ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Text of the last query run by the data layer, or an empty string when no data object exists.
    ''' </summary>
    Public ReadOnly Property LastRequest() As String
        Get
            If Not _DataAction Is Nothing Then
                LastRequest = _DataAction.Result_Request
            Else
                LastRequest = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Caller's SQL condition; f_ListeParam_Parametrer_Data copies it to the data object and
    ''' appends the privilege clause there, so this field keeps only the caller's text.
    ''' </summary>
    Public Property ListeParam_Filtre() As String
        Get
            Return _ListeParam_Filtre
        End Get
        Set(ByVal Value As String)
            _ListeParam_Filtre = Value
        End Set
    End Property
    Private _ListeParam_Filtre As String = ""

    ''' <summary>
    ''' Clears the error text at the start of each write so ErrorMsg describes only the latest
    ''' attempt.
    ''' </summary>
    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
    End Sub

#Region "Gestion datarow->Indicateur de retard"
    '................................................................
    Private Sub f_Calculer_Retard_Row(ByVal p_row As DataRow)
        ' Only rows in a state below Effectué are scored; a missing date becomes Date.MaxValue,
        ' which is never earlier than the reference, so a null date never adds lateness. Rows in
        ' later states get 0.
        Dim l_date_echeance, l_date_action As Date
        If p_row.Item("id_etat_action") < eEtatAction.Effectué Then
            If Not IsDBNull(p_row.Item("date_action")) Then l_date_action = CType(p_row.Item("date_action"), Date) Else l_date_action = Date.MaxValue
            If Not IsDBNull(p_row.Item("date_echeance")) Then l_date_echeance = CType(p_row.Item("date_echeance"), Date) Else l_date_echeance = Date.MaxValue
            p_row.Item("retard") = f_Calculer_Retard(CType(p_row.Item("id_etat_action"), Byte), l_date_action, l_date_echeance)
        Else
            p_row.Item("retard") = 0
        End If
    End Sub
    ''' <summary>
    ''' Returns a lateness code: 1 when the action date is past, plus 2 when the due date is past.
    ''' Only à_effectuer_ou_en_cours can score the action date, Commencé scores only the due date,
    ''' and any other state returns 0. Example: open state, action yesterday 14:00, due yesterday
    ''' 00:00 gives 1 + 2 = 3; the same dates in state Commencé give 2.
    ''' </summary>
    Private Function f_Calculer_Retard(ByVal p_id_Etat_action As Byte, ByVal p_date_Action As Date, ByVal p_date_Echeance As Date) As Byte
        Dim l_ref_Actionu, l_ref_Echeancee As Date
        Dim l_retard As Byte = 0

        'Mise à niveau des dates pour saisie erronée sans heure
        If p_date_Action.Hour = 0 And p_date_Action.Minute = 0 Then l_ref_Actionu = _Today Else l_ref_Actionu = _Now
        ' A date without a time part is compared to today's midnight, so an action entered as
        ' today 00:00 becomes late only tomorrow. A date with a time is compared to the current
        ' minute. Example: at 10:30, a due date of today 09:00 is late, but today 00:00 is not.
        If p_date_Echeance.Hour = 0 And p_date_Echeance.Minute = 0 Then l_ref_Echeancee = _Today Else l_ref_Echeancee = _Now

        'Calcul du degré de retard
        Select Case p_id_Etat_action
            Case eEtatAction.à_effectuer_ou_en_cours
                If p_date_Action < l_ref_Actionu Then l_retard = 1
                ' Added rather than assigned so both conditions combine into 3.
                If p_date_Echeance < l_ref_Echeancee Then l_retard += 2
            Case eEtatAction.Commencé
                If p_date_Echeance < l_ref_Echeancee Then l_retard = 2
        End Select
        Return l_retard
    End Function
    '................................................................
#End Region

#Region "Afficher la liste d'une opportunité"
    '................................................................
    ' Différencier la ligne grisée si l'action n'est pas visible d'après les droits
    Public Sub Fill_Liste_Action(ByVal ds As dsAction1, ByVal p_id_cle As Integer, ByVal p_date_cloture As Date)
        ' The clock is taken once so every row of this fill is scored against the same instant.
        _Today = Today()
        _Now = DateTimeTools.NowInMinutes()
        ' Cleared first so the dataset holds only this opportunity's actions.
        ds.Clear()
        _DataAction.Fill_Liste_Action(ds, p_id_cle, p_date_cloture)
        ' Each row gets its lateness and visibility flags; rows stay in the list even when
        ' filtre_visible ends up False.
        For Each l_row As dsAction1.crmd_actionRow In ds.crmd_action.Rows
            f_Calculer_Retard_Row(l_row)
            Set_Filter_Row(l_row)
        Next
    End Sub
    '................................................................
    Public Sub Fill_Liste_Action(ByVal ds As dsAction1, ByVal p_id_cle As Integer)
        _Today = Today()
        _Now = DateTimeTools.NowInMinutes()
        ds.Clear()
        ' Same as the overload above, with today's date passed as the closing date.
        _DataAction.Fill_Liste_Action(ds, p_id_cle, Today())
        For Each l_row As dsAction1.crmd_actionRow In ds.crmd_action.Rows
            f_Calculer_Retard_Row(l_row)
            Set_Filter_Row(l_row)
        Next
    End Sub

    ' Savoir si l'action est visible (en fonction des affectation de SA) pour griser la ligne dans la liste 
    ' ..............................................................................
    Public Sub Set_Filter_Row(ByVal p_row As dsAction1.crmd_actionRow)
        ' All five flags are reset first so rescoring a row never keeps an earlier True value.
        p_row.filtre_mes = False
        p_row.filtre_messocietes = False
        p_row.filtre_equipe = False
        p_row.filtre_societeequipe = False
        p_row.filtre_visible = False
        With _oBag.UserProfile
            ' filtre_mes: the user is the action's assignee, closer or creator; null ids are
            ' skipped before comparing.
            If (Not p_row.Isid_user_actionNull AndAlso p_row.id_user_action = _Id_user) OrElse _
                   (Not p_row.Isid_user_clotureNull AndAlso p_row.id_user_cloture = _Id_user) OrElse _
                   (Not p_row.Isid_user_creationNull AndAlso p_row.id_user_creation = _Id_user) Then p_row.filtre_mes = True

            ' Commercial and follow-up matches share filtre_messocietes; a profile id of 0 or
            ' below disables that test.
            If .Id_Commercial > 0 Then
                If (p_row.id_commercial = .Id_Commercial) OrElse (p_row.id_commercial_2 = .Id_Commercial) OrElse _
                   (p_row.id_commercial_3 = .Id_Commercial) Then p_row.filtre_messocietes = True
            End If
            If .Id_Suivi_Affaire > 0 Then
                If (p_row.id_suivi_affaire = .Id_Suivi_Affaire) Then p_row.filtre_messocietes = True
            End If

            ' Team flags are computed only with the team privilege, so without it they stay False
            ' even when the team lists hold ids.
            If _Option_Equipe Then
                If .TabEquipeCom.Contains(p_row.id_commercial) OrElse _
                    .TabEquipeCom.Contains(p_row.id_commercial_2) OrElse _
                    .TabEquipeCom.Contains(p_row.id_commercial_3) Then p_row.filtre_societeequipe = True

                If Not p_row.Isid_user_actionNull AndAlso .TabEquipeUser.Contains(p_row.id_user_action) OrElse _
                   Not p_row.Isid_user_clotureNull AndAlso .TabEquipeUser.Contains(p_row.id_user_cloture) OrElse _
                   Not p_row.Isid_user_creationNull AndAlso .TabEquipeUser.Contains(p_row.id_user_creation) Then p_row.filtre_equipe = True
            End If
            ' Toutes makes every row visible; otherwise any one of the four flags is enough.
            ' Example: a row created by a teammate, with no other match, is visible only when the
            ' team privilege is on.
            If _Option_Toutes Then
                p_row.filtre_visible = True
            Else
                p_row.filtre_visible = p_row.filtre_equipe OrElse p_row.filtre_societeequipe OrElse p_row.filtre_messocietes OrElse p_row.filtre_mes
            End If
        End With
    End Sub
    ' ..............................................................................

    Public Function Get_Filter_Privilege_String(p_alias_Action As String, p_alias_Societe As String) As String
        ' Builds the SQL condition that restricts actions by the user's privileges for the given
        ' table aliases; with the Toutes privilege it returns an empty string and adds nothing
        ' else.
        Dim l_where, l_Id_User_Equipe As String
        Dim l_Index As Integer
        l_Id_User_Equipe = ""
        l_where = ""

        'On ne fait rien si l'option action est "toutes"
        If _Option_Toutes Then
            Return l_where
        ElseIf _Option_Equipe Then
            'équipe commerciale seulement
            l_Id_User_Equipe = _Id_user
            ' The user's own id leads the list, followed by each team member. Example: user 7 with
            ' team 12 and 15 gives "ac.id_user_action IN (7,12,15) OR ..." repeated for the closer
            ' and creator columns.
            For l_Index = 0 To _oBag.UserProfile.TabEquipeUser.Count - 1
                l_Id_User_Equipe = l_Id_User_Equipe & ("," & _oBag.UserProfile.TabEquipeUser(l_Index))
            Next
            l_where = p_alias_Action & ".id_user_action IN (" & l_Id_User_Equipe & ") OR " & _
                      p_alias_Action & ".id_user_cloture IN (" & l_Id_User_Equipe & ") OR " & _
                      p_alias_Action & ".id_user_creation IN (" & l_Id_User_Equipe & ")"
        Else
            ' Option Actions de(s) l'utilisateur(s)
            l_where = p_alias_Action & ".id_user_action=" & _Id_user & " OR " & _
                      p_alias_Action & ".id_user_cloture=" & _Id_user & " OR " & _
                      p_alias_Action & ".id_user_creation=" & _Id_user
        End If
        ' Commercial and follow-up conditions on the company alias are OR-ed onto the user clause,
        ' each only for a positive profile id.
        If _oBag.UserProfile.Id_Commercial > 0 Then
            addOr(l_where, p_alias_Societe & ".id_commercial=" & _oBag.UserProfile.Id_Commercial)
            addOr(l_where, p_alias_Societe & ".id_commercial_2=" & _oBag.UserProfile.Id_Commercial)
            addOr(l_where, p_alias_Societe & ".id_commercial_3=" & _oBag.UserProfile.Id_Commercial)
        End If
        If _oBag.UserProfile.Id_Suivi_Affaire > 0 Then
            addOr(l_where, p_alias_Societe & ".id_suivi_affaire=" & _oBag.UserProfile.Id_Suivi_Affaire)
        End If
        Get_Filter_Privilege_String = l_where
    End Function

#End Region

#Region "Calculer le retard"
    ''' <summary>
    ''' Public single-value lateness; it refreshes the clock itself, so callers need not prepare
    ''' anything.
    ''' </summary>
    Public Function Calculer_Retard_Action(ByVal p_id_Etat_action As Byte, ByVal p_date_Action As Date, ByVal p_date_Echeance As Date) As Byte
        _Today = Today()
        _Now = DateTimeTools.NowInMinutes()
        Return f_Calculer_Retard(p_id_Etat_action, p_date_Action, p_date_Echeance)
    End Function
#End Region

#Region "Téléchargement de la fiche action détaillée"
    ' ..............................................................................
    Public Sub New_Detail_Action(ByVal ds As dsAction0)
        ' Creates the single blank row that Add_Detail_Action later reads as Rows(0).
        Dim l_row As dsAction0.crmd_actionRow
        ds.Clear()
        l_row = ds.crmd_action.Newcrmd_actionRow
        _DataAction.Init_Row_Action(l_row)
        ' These assignments run after Init_Row_Action, so they override whatever it set for
        ' creation time and the four dates.
        l_row.date_creation = DateTimeTools.NowInMinutes()
        l_row.Setdate_actionNull()
        l_row.Setdate_clotureNull()
        l_row.Setdate_debut_encoursNull()
        l_row.Setdate_echeanceNull()
        ds.crmd_action.Addcrmd_actionRow(l_row)
    End Sub
    ' ..............................................................................
    Public Sub Fill_Detail_Action(ByVal ds As dsAction0, ByVal p_id_Action As Integer)
        ' Cleared so the loaded action is the only row, as the write methods read Rows(0).
        ds.Clear()
        _DataAction.Fill_Detail_Action(ds, p_id_Action)
    End Sub

#End Region

#Region "Insérer ou mettre à jour la fiche détaillée"
    ' ..............................................................................
    Public Function Add_Detail_Action(ds As dsAction0) As Boolean
        ' Inserts the action held in the first row: rules, then a new id, then the trace, then the
        ' write, all in one transaction. Any failure rolls back and returns False.
        Dim l_Row As dsAction0.crmd_actionRow

        Add_Detail_Action = False

        l_Row = DirectCast(ds.crmd_action.Rows(0), dsAction0.crmd_actionRow)

        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()

        ' Validation comes first, so a row that fails a rule never requests an id or writes a
        ' trace.
        If Not f_Rule_Tables_Fixes(l_Row) Then
            g_DataLayer.Rollback()
            Exit Function
        End If
        If Not f_Rule_Chronologie(l_Row) Then
            g_DataLayer.Rollback()
            Exit Function
        End If

        ' The id is put on the row before tracing and saving because both use it; 0 is treated as
        ' a failure to get one, and no error text is set.
        l_Row.id_action = g_DataLayer.GetNextId(eSchemaTable.crmd_action)
        If l_Row.id_action = 0 Then g_DataLayer.Rollback() : Exit Function

        If Not _AppModif.Trace_Add(eSchemaTable.crmd_action, l_Row.id_action) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Exit Function
        End If
        If Not _DataAction.Update_Detail_Action(ds) Then g_DataLayer.Rollback() : Exit Function

        ' Commit's own result is returned, so a failed commit also reports False.
        Return g_DataLayer.Commit()
    End Function
    ' ..............................................................................
    Public Function Update_Detail_Action(ds As dsAction0) As Boolean
        ' Same sequence as Add_Detail_Action, but the row keeps its id and the trace records the
        ' differences found in the dataset instead of an addition.
        Dim l_Row As dsAction0.crmd_actionRow

        Update_Detail_Action = False
        l_Row = DirectCast(ds.crmd_action.Rows(0), dsAction0.crmd_actionRow)


        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()

        If Not f_Rule_Tables_Fixes(l_Row) Then
            g_DataLayer.Rollback()
            Exit Function
        End If
        If Not f_Rule_Chronologie(l_Row) Then
            g_DataLayer.Rollback()
            Exit Function
        End If

        ' Changes are extracted before Update_Detail_Action writes the dataset, while it still
        ' carries the edited values.
        If Not _AppModif.Extract_Changes(ds, eSchemaTable.crmd_action, l_Row.id_action, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Exit Function
        End If
        If Not _DataAction.Update_Detail_Action(ds) Then g_DataLayer.Rollback() : Exit Function

        Return g_DataLayer.Commit()
    End Function
#End Region

#Region "Supprimer une action"
    ' ..............................................................................
    Public Function Remove_Action(ByVal p_id_Action As Integer) As Boolean
        ' Logical removal runs as rule check, trace, then data-layer removal, all in one
        ' transaction; a failing step rolls back and the function returns its default False.
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        If Not f_Rule_Zero_References(p_id_Action) Then
            g_DataLayer.Rollback()
            Exit Function
        End If
        ' Suppression des actions spécifiques RemoveAction
        ' Rien de spécifique
        If Not _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_action, p_id_Action) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Exit Function
        End If
        ' Coming after the trace, the removal stands or falls together with it through the shared
        ' transaction.
        If Not _DataAction.Remove_Action(p_id_Action) Then g_DataLayer.Rollback() : Exit Function
        Return g_DataLayer.Commit()
    End Function
    ' ..............................................................................
    Public Function UnRemove_Action(ByVal p_id_Action As Integer) As Boolean
        ' Mirror of Remove_Action that restores a logically removed action, with its own trace
        ' entry.
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        If Not f_Rule_UnRemove(p_id_Action) Then
            g_DataLayer.Rollback()
            Exit Function
        End If
        If Not _AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_action, p_id_Action) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Exit Function
        End If
        If Not _DataAction.UnRemove_Action(p_id_Action) Then g_DataLayer.Rollback() : Exit Function
        Return g_DataLayer.Commit()
    End Function
#End Region

#Region "Initialise à partir du type d'action : choix opérationnels au niveau de l'entrée dans l'onglet actions"
    Public Sub Init_Action_from_Type_action(ByRef row_action As dsAction0.crmd_actionRow, ByVal row_type As dsTypeAction0.crmp_type_actionRow)
        ' Copies the type's defaults onto the action, then sets the dates to agree with the copied
        ' state, following the same rules f_Rule_Chronologie checks on save.
        With row_action
            .id_type_action = row_type.id_type_action
            .id_famille_action = row_type.id_famille_action
            .recu = row_type.recu
            .id_etat_action = row_type.id_etat_action
            .id_priorite = row_type.id_priorite
            .objet = row_type.objet
            .categorie = row_type.categorie
            .sous_categorie = row_type.sous_categorie
            ' A positive day count moves the action date forward from today through ReportWeekEnd;
            ' 0 or less uses the current minute. Since Today has no time part, the first case
            ' yields a midnight date, which lateness compares to today's midnight.
            If row_type.nb_jour_action > 0 Then
                .date_action = DateTimeTools.ReportWeekEnd(Today.AddDays(row_type.nb_jour_action))
            Else
                .date_action = DateTimeTools.NowInMinutes
            End If
            ' The open state clears the start and closing data, and Commencé starts at the action
            ' date. Closed states both start and close at the action date, with the assignee as
            ' closer, so id_user_action must already be set on the row.
            Select Case .id_etat_action
                Case eEtatAction.à_effectuer_ou_en_cours
                    .Setdate_debut_encoursNull()
                    .Setdate_clotureNull()
                    .Setid_user_clotureNull()
                Case eEtatAction.Commencé
                    .date_debut_encours = .date_action
                    .Setdate_clotureNull()
                    .Setid_user_clotureNull()
                Case eEtatAction.Effectué, eEtatAction.Annulé
                    .date_debut_encours = .date_action
                    .date_cloture = .date_action
                    .id_user_cloture = .id_user_action
            End Select
            ' The due date follows the same day-count rule, but a count of 0 or less leaves it
            ' null rather than using now.
            If row_type.nb_jours_echeance > 0 Then
                .date_echeance = DateTimeTools.ReportWeekEnd(Today.AddDays(row_type.nb_jours_echeance))
            Else
                .Setdate_echeanceNull()
            End If
        End With
    End Sub
#End Region

#Region "Initialise lors du un changement d'état d'action"
    ''' <summary>
    ''' Applies a state change while keeping dates already filled: only a null start or closing date
    ''' is set to the current minute. A value matching none of the cases leaves the row untouched,
    ''' state included.
    ''' </summary>
    Public Sub Change_Type_action(ByRef p_row_action As dsAction0.crmd_actionRow, ByVal p_Id_etat_action As Integer)
        Dim l_now As Date
        With p_row_action
            Select Case p_Id_etat_action
                Case eEtatAction.à_effectuer_ou_en_cours
                    .id_etat_action = p_Id_etat_action
                    ' Returning to the open state erases the start and closing data.
                    .Setdate_debut_encoursNull()
                    .Setdate_clotureNull()
                    .Setid_user_clotureNull()
                Case eEtatAction.Commencé
                    .id_etat_action = p_Id_etat_action
                    If .Isdate_debut_encoursNull Then .date_debut_encours = DateTimeTools.NowInMinutes()
                    .Setdate_clotureNull()
                    .Setid_user_clotureNull()
                Case eEtatAction.Effectué, eEtatAction.Annulé
                    .id_etat_action = p_Id_etat_action
                    l_now = DateTimeTools.NowInMinutes()
                    If .Isdate_debut_encoursNull() Then .date_debut_encours = l_now
                    ' The closer is set only together with a missing closing date, so closing
                    ' again keeps the original closer and date.
                    If .Isdate_clotureNull Then .date_cloture = l_now : .id_user_cloture = _Id_user
            End Select
        End With
    End Sub
#End Region

    '.....................................................................................
    Public Function Get_ColumnList() As ArrayList
        Return _DataAction.Get_ColumnList()
    End Function
    '.....................................................................................

#Region "Méthodes privées de contrôle des données"

    ' ..............................................................................
    Private Function f_Rule_Zero_References(ByVal Id_Action As Integer) As Boolean
        '   à implémenter en cas de restrictions de suppression
        Return True
    End Function
    ' ..............................................................................
    Private Function f_Rule_Tables_Fixes(ByVal p_Row As dsAction0.crmd_actionRow) As Boolean
        ' Priority must lie in 0 to 2 and state in 0 to 3; the message names the offending column.
        If p_Row.id_priorite < 0 Or p_Row.id_priorite > 2 Then
            _ErrorMsg = g_Local.GetText("_#0111", "La valeur de %1 est incorrecte", {"id_priorite"})
            Return False
        End If
        If p_Row.id_etat_action < 0 Or p_Row.id_etat_action > 3 Then
            _ErrorMsg = g_Local.GetText("_#0111", "La valeur de %1 est incorrecte", {"id_etat_action"})
            Return False
        End If
        Return True
    End Function
    Private Function f_Rule_Chronologie(ByVal p_Row As dsAction0.crmd_actionRow) As Boolean

        ' Checks run in order and the first failure sets ErrorMsg: action date present, start date
        ' for Commencé, closing date for any state at or above Effectué, then closing not before
        ' start.
        If p_Row.Isdate_actionNull Then
            _ErrorMsg = g_Local.GetText("_#0112", "La date de l'action est obligatoire")
            Return False
        End If

        If p_Row.id_etat_action = eEtatAction.Commencé AndAlso p_Row.Isdate_debut_encoursNull Then
            _ErrorMsg = g_Local.GetText("_#0113", "La date de commencement est obligatoire")
            Return False
        End If
        If p_Row.id_etat_action >= eEtatAction.Effectué AndAlso p_Row.Isdate_clotureNull Then
            _ErrorMsg = g_Local.GetText("_#0114", "La date de cloture est obligatoire")
            Return False
        End If
        If Not p_Row.Isdate_clotureNull And Not p_Row.Isdate_debut_encoursNull Then
            ' Equal dates pass; only a closing date strictly earlier than the start is refused.
            If p_Row.date_cloture < p_Row.date_debut_encours Then
                _ErrorMsg = g_Local.GetText("_#0078", "La date de cloture doit être postérieure à la date de début de l'action")
                Return False
            End If
        End If
        Return True
    End Function

    ' ..............................................................................
    Private Function f_Rule_UnRemove(ByVal Id_action As Integer) As Boolean
        '   à implémenter en cas de restrictions de récupération depuis la corbeille
        Return True
    End Function
#End Region

#Region "Interface utilisateur"

#Region "Interface utilisateur..Table des groupes"
    ' ..............................................................................
    Public Function ListeParam_Get_table_Groupes() As dsListeConfig.dtListeGroupeDataTable
        ' Four fixed top-level groups with no parent; Position orders them, so G4 (Action) comes
        ' first although its code is the highest.
        Dim l_dt As New dsListeConfig.dtListeGroupeDataTable
        Dim l_Row As dsListeConfig.dtListeGroupeRow
        With l_dt
            l_Row = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            l_Row.GroupName = "G4"
            l_Row.LongName = g_Local.GetText("_#0189", "Action")
            l_Row.ParentName = ""
            l_Row.Position = 1
            .Rows.Add(l_Row)

            l_Row = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            l_Row.GroupName = "G1"
            l_Row.LongName = g_Local.GetText("_#0249", "Société")
            l_Row.ParentName = ""
            l_Row.Position = 2
            .Rows.Add(l_Row)

            l_Row = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            l_Row.GroupName = "G2"
            l_Row.LongName = g_Local.GetText("_#0250", "Contact principal")
            l_Row.ParentName = ""
            l_Row.Position = 3
            .Rows.Add(l_Row)

            l_Row = DirectCast(.NewRow, dsListeConfig.dtListeGroupeRow)
            l_Row.GroupName = "G3"
            l_Row.LongName = g_Local.GetText("_#0050", "Opportunité")
            l_Row.ParentName = ""
            l_Row.Position = 4
            .Rows.Add(l_Row)
        End With
        Return l_dt
    End Function
#End Region

#Region "Interface utilisateur..Table des champs & Table des groupes"
    ' ..............................................................................
    Public Function ListeParam_Get_table_Champs() As dsListeConfig.dtListeChampDataTable
        With New dsListeConfig
            Dim l_Fic As String
            ' Field definitions come from a per-language XML file under the application folder.
            ' Example: language fr reads xml\listechampaction_fr.xml.
            l_Fic = Application.StartupPath & "\xml\listechampaction_" & g_Local.Language & ".xml"
            ' Dir returns an empty string when the file is absent; the user is warned and the
            ' empty field table is returned instead of raising.
            If Dir(l_Fic) = "" Then
                MsgBox(g_Local.GetText("_#0248", "Chargement impossible des champs : Le fichier %1 n'existe pas", {l_Fic}), MsgBoxStyle.Critical, "")
                Return .dtListeChamp
            End If
            .ReadXml(l_Fic)
            .dtListeChamp.TrimNames()
            Return .dtListeChamp
        End With
    End Function
    ' ..............................................................................
    Public Sub ListeParam_Init_table_Champs(ByRef p_dt_champs As dsListeConfig.dtListeChampDataTable)
        ' Default selection of six columns, numbered 0 to 5.
        p_dt_champs.SelectField("date_action", 0)
        p_dt_champs.SelectField("lib_famille_action", 1)
        p_dt_champs.SelectField("lib_recu", 2)
        p_dt_champs.SelectField("lib_type_action", 3)
        p_dt_champs.SelectField("objet", 4)
        p_dt_champs.SelectField("lib_societe", 5)
    End Sub
    ' ..............................................................................
    Public Function ListeParam_Get_SortFieldName() As String()
        Return New String() {"date_action", "0", "0"}
    End Function
    ' ..............................................................................
    Public Function ListeParam_Get_BreakFieldName() As String
        Return "0"
    End Function
    ' ..............................................................................
    Public Function ListeParam_Get_SelectFieldName() As String()
        Return New String() {"id_user_creation;id_user_action;id_user_cloture", "id_user_creation", "id_user_action", "id_societe", "id_commercial;id_commercial_2;id_commercial_3", "id_suivi_affaire", "nom_contact", "objet", "categorie", "sous_categorie"}
    End Function
    ' ..............................................................................
#End Region

#Region "Interface utilisateur..Liste sélectionnable"
    ' ..............................................................................
    Public Function ListeParam_Get_RowCount(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable) As Integer
        ' Parameters must be pushed to the data layer before the count query; Nothing is passed as
        ' dataset since only the count is requested, and a failed query gives 0.
        f_ListeParam_Parametrer_Data(dt_Champs)
        If _DataAction.Fill_Liste_Parametrable_Actions(Nothing, eDemandeRequeteSQL.renvoyer_Count) Then
            Return _DataAction.Result_Count
        Else
            Return 0
        End If
    End Function

    Public Sub ListeParam_Fill_Liste(ByVal ds_Liste As DataSet, _
                                 ByVal dt_Champs As dsListeConfig.dtListeChampDataTable, _
                                 ByVal p_Demande_Requete As eDemandeRequeteSQL)

        Dim l_faire_lib_famille_action, l_faire_lib_priorite, l_faire_lib_recu, l_faire_lib_etat_action, l_faire_lib_etat_opport As Boolean
        Dim l_faire_lib_type_relation As Boolean = False
        Dim l_faire_lib_potentiel As Boolean = False
        Dim l_faire_quelquechose As Boolean = False

        l_faire_lib_famille_action = False
        l_faire_lib_priorite = False
        l_faire_lib_recu = False
        l_faire_lib_etat_action = False
        l_faire_lib_etat_opport = False
        l_faire_quelquechose = False

        ' Clock refreshed for the lateness pass below.
        _Today = Today()
        _Now = DateTimeTools.NowInMinutes()

        f_ListeParam_Parametrer_Data(dt_Champs)
        _DataAction.Fill_Liste_Parametrable_Actions(ds_Liste, p_Demande_Requete)
        ' Count and other non-record requests stop here, before any column is added.
        If p_Demande_Requete <> eDemandeRequeteSQL.renvoyer_Enregistrements Then Exit Sub

        With ds_Liste
            '..................................................................
            If dt_Champs.FieldChecked("lib_famille_action") Then
                l_faire_lib_famille_action = True
                l_faire_quelquechose = True
                .Tables(0).Columns.Add("lib_famille_action")
            End If
            '..................................................................
            If dt_Champs.FieldChecked("lib_priorite") Then
                l_faire_lib_priorite = True
                l_faire_quelquechose = True
                .Tables(0).Columns.Add("lib_priorite")
            End If
            '..................................................................
            If dt_Champs.FieldChecked("lib_recu") Then
                l_faire_lib_recu = True
                l_faire_quelquechose = True
                .Tables(0).Columns.Add("lib_recu")
            End If
            '..................................................................
            If dt_Champs.FieldChecked("lib_etat_action") Then
                l_faire_lib_etat_action = True
                l_faire_quelquechose = True
                .Tables(0).Columns.Add("lib_etat_action")
            End If
            '..................................................................
            If dt_Champs.FieldChecked("lib_etat_opport") Then
                l_faire_lib_etat_opport = True
                l_faire_quelquechose = True
                .Tables(0).Columns.Add("lib_etat_opport")
            End If
            '..................................................................
            If dt_Champs.FieldChecked("lib_type_relation") Then
                l_faire_lib_type_relation = True
                l_faire_quelquechose = True
                .Tables(0).Columns.Add("lib_type_relation")
            End If
            '..................................................................
            If dt_Champs.FieldChecked("lib_potentiel") Then
                l_faire_lib_potentiel = True
                l_faire_quelquechose = True
                .Tables(0).Columns.Add("lib_potentiel")
            End If
            '..................................................................
            If _ListeParam_EnRetard Then
                .Tables(0).Columns.Add("retard")
            End If
            '..................................................................
        End With

        ' dans tous les cas ==> populate
        If l_faire_quelquechose Or _ListeParam_EnRetard Then
            ' Rows are walked only when at least one label or the lateness column was added.
            For Each l_row_action As DataRow In ds_Liste.Tables(0).Rows

                If l_faire_lib_famille_action Then l_row_action.Item("lib_famille_action") = _AppCache.LibFix_FamilleAction(l_row_action.Item("id_famille_action"))
                If l_faire_lib_priorite Then l_row_action.Item("lib_priorite") = _AppCache.LibFix_Priorite(l_row_action.Item("id_priorite"))
                If l_faire_lib_recu Then
                    ' The received flag picks between the received and emitted label of the row's
                    ' family.
                    If l_row_action.Item("recu") Then
                        l_row_action.Item("lib_recu") = _AppCache.LibFix_Recu(l_row_action.Item("id_famille_action"))
                    Else
                        l_row_action.Item("lib_recu") = _AppCache.LibFix_Emis(l_row_action.Item("id_famille_action"))
                    End If
                End If
                If l_faire_lib_etat_action Then l_row_action.Item("lib_etat_action") = _AppCache.LibFix_EtatAction(l_row_action.Item("id_etat_action"))
                If l_faire_lib_etat_opport Then
                    ' Rows without a positive opportunity id get an empty opportunity state label.
                    If l_row_action.Item("id_opport") > 0 Then
                        l_row_action.Item("lib_etat_opport") = _AppCache.LibFix_EtatOpport(l_row_action.Item("id_etat_opport"))
                    Else
                        l_row_action.Item("lib_etat_opport") = ""
                    End If
                End If
                If l_faire_lib_type_relation Then l_row_action.Item("lib_type_relation") = _AppCache.LibFix_TypeRelation(l_row_action.Item("id_type_relation"))
                If l_faire_lib_potentiel Then l_row_action.Item("lib_potentiel") = _AppCache.LibFix_potentiel(l_row_action.Item("id_potentiel"))
                ' Possible because date_action, date_echeance and id_etat_action are required
                ' whenever lateness is on.
                If _ListeParam_EnRetard Then f_Calculer_Retard_Row(l_row_action)
            Next
        End If

        ' post filtre
        If _ListeParam_EnRetard Then
            ' Late rows are copied out through a DataView filtered on retard > 0, then the table
            ' is emptied and the copy merged back, so only late rows remain in the caller's table.
            Dim l_dv As New DataView(ds_Liste.Tables(0))
            Dim l_dt As DataTable
            If _ListeParam_EnRetard Then SqlTools.addAnd(l_dv.RowFilter, "retard > 0")
            l_dt = l_dv.ToTable
            ds_Liste.Tables(0).Rows.Clear()
            ds_Liste.Tables(0).Merge(l_dt)
        End If

    End Sub
    ' ..............................................................................
    Private Sub f_ListeParam_Parametrer_Data(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable)
        '..............................................................................
        ' Les verrous et protections
        dt_Champs.RequireField("id_action")
        ' id_action and annule are always requested, whatever the user selected.
        dt_Champs.RequireField("annule")

        '..............................................................................
        ' La sélection elle-même
        If dt_Champs.FieldChecked("lib_famille_action") Then dt_Champs.RequireField("id_famille_action")
        If dt_Champs.FieldChecked("lib_priorite") Then dt_Champs.RequireField("id_priorite")
        If dt_Champs.FieldChecked("lib_recu") Then dt_Champs.RequireField("recu") : dt_Champs.RequireField("id_famille_action")

        If dt_Champs.FieldChecked("lib_etat_action") Then dt_Champs.RequireField("id_etat_action")
        If dt_Champs.FieldChecked("lib_etat_opport") Then dt_Champs.RequireField("id_opport") : dt_Champs.RequireField("id_etat_opport")
        If dt_Champs.FieldChecked("lib_type_relation") Then dt_Champs.RequireField("id_type_relation")
        If dt_Champs.FieldChecked("lib_potentiel") Then dt_Champs.RequireField("id_potentiel")
        If _ListeParam_EnRetard Then _
           dt_Champs.RequireField("date_action") : dt_Champs.RequireField("date_echeance") : dt_Champs.RequireField("id_etat_action")
        '..............................................................................
        With _DataAction
            ' The data object gets the field table, the caller's filter AND-ed with the privilege
            ' clause for aliases ac and so, and the cancelled-rows option.
            .dt_Champs = dt_Champs
            .ListeParam_Filtre = _ListeParam_Filtre
            SqlTools.addAnd(.ListeParam_Filtre, Get_Filter_Privilege_String("ac", "so"))
            .ListeParam_InclureAnnules = _ListeParam_InclureAnnules
        End With
    End Sub
#End Region

#Region "Interface utilisateur...Accès générique"
    ' ..............................................................................
    Public Sub Fill_Picker_Generique(ByRef ds As DataSet, ByVal p_Nom_Table As String, ByVal p_Id_Table As Integer, ByVal p_Filtre As String)
        ' The caller's dataset reference is replaced by a new DataSet before dispatch, so anything
        ' passed in is discarded.
        ds = New DataSet
        Dim l_claDataEtablis As claDataEtablis
        Dim l_claDataGenerique As claDataGenerique
        Dim l_claDataOpport As claDataOpport
        Dim l_claDataUser As claDataUser
        ' Dispatch on table name: users, establishments, action types and opportunities use their
        ' own loaders, libfix_ names use the cached fixed labels, and any other name goes to the
        ' generic loader. The user list and the libfix_ lists do not receive p_Filtre.
        Select Case p_Nom_Table
            Case "crmp_user"
                l_claDataUser = New claDataUser(_Id_env)
                l_claDataUser.Fill_Liste_CodeLibelle(ds)
            Case "crmd_etablissement"
                l_claDataEtablis = New claDataEtablis(_Id_env)
                l_claDataEtablis.Fill_Liste_Etablis_CodeLibelle(ds, p_Filtre)
            Case "crmp_type_action"
                Fill_Liste_TypeAction_CodeLibelle(ds, p_Filtre)
            Case "crmd_opport_info"
                l_claDataOpport = New claDataOpport(_Id_env)
                l_claDataOpport.Fill_Liste_Opport_CodeLibelle(ds, p_Filtre)
            Case "libfix_typerelation"
                _AppCache.Fill_Liste_CodeLibelle_TypeRelation(ds)
            Case "libfix_potentiel"
                _AppCache.Fill_Liste_CodeLibelle_Potentiel(ds)
            Case "libfix_familleaction"
                _AppCache.Fill_Liste_CodeLibelle_FamilleAction(ds)
            Case "libfix_priorite"
                _AppCache.Fill_Liste_CodeLibelle_Priorite(ds)
            Case "libfix_etataction"
                _AppCache.Fill_Liste_CodeLibelle_EtatAction(ds)
            Case "libfix_etatopport"
                _AppCache.Fill_Liste_CodeLibelle_EtatOpport(ds)
            Case Else
                l_claDataGenerique = New claDataGenerique(_Id_env)
                l_claDataGenerique.Fill_Liste_CodeLibelle(ds, p_Nom_Table, p_Filtre)
        End Select
    End Sub
    ' ..............................................................................

    Public Function Fill_Liste_TypeAction_CodeLibelle(ByRef ds As DataSet, _
                                                      ByVal p_Filtre As String) As Boolean

        ' Loads the action types, then suffixes each label with its direction. Example: a type
        ' labelled Relance in an emitted family becomes "Relance (" followed by LibFix_Emis for
        ' that family and ")".
        _DataAction.Fill_Liste_TypeAction_CodeLibelle(ds, p_Filtre)

        Dim dr As DataRow

        'Ajoute en fin du libellé du motif son type  
        For Each dr In ds.Tables(0).Rows
            ' recu picks the received or emitted label for the row's family.
            If CType(dr.Item("recu"), Boolean) Then
                dr.Item("libelle") &= " (" & _AppCache.LibFix_Recu(dr.Item("id_famille_action")) & ")"
            Else
                dr.Item("libelle") &= " (" & _AppCache.LibFix_Emis(dr.Item("id_famille_action")) & ")"
            End If
        Next
    End Function

#End Region

#End Region

End Class
