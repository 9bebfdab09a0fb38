Imports ReflexClient.StorageArea
Imports Calrevo.Data

Public Class claDataAction

    ''' <summary>
    ''' Environment identifier. Every SQL statement built in this class restricts rows on id_env
    ''' with this value. The value is concatenated into the SQL text, not passed as a parameter.
    ''' </summary>
    Private _Id_env As Integer
    ''' <summary>
    ''' Context chosen at construction. It decides the key column used by Count_ByIdcle and the
    ''' WHERE clause given to the list adapter. The value aucun means no list adapter is built at
    ''' all.
    ''' </summary>
    Private _Id_contexte As eSchemaContexteAction
    ''' <summary>
    ''' Provider bound to g_Cnx1 or g_Cnx2 by the constructor. Every adapter and command in this
    ''' class is created from it, except in Get_ColumnList, which reads through g_Cnx1 directly.
    ''' </summary>
    Private _DataObjectProvider As claDataObjectProvider
    Private _DataAdapter_Liste As claDataAdapter
    ''' <summary>
    ''' Built for every context. Fill_Detail_Action and Update_Detail_Action share it, so reads and
    ''' writes of a single action go through the same table mapping and parameters.
    ''' </summary>
    Private _DataAdapter_Detail As claDataAdapter

    ''' <summary>
    ''' Key column for Count_ByIdcle. It is set only for the societe, etablissement, contact and
    ''' opportunite contexts; every other context leaves it as an empty string.
    ''' </summary>
    Private _Column_Cle As String

    'Liste propre à la liste parametrable de groupe
    Private _ListeParam_InclureAnnules As Boolean = False
    ''' <summary>
    ''' SQL condition that Fill_Liste_Parametrable_Actions appends verbatim after " AND ". An empty
    ''' string adds no condition.
    ''' </summary>
    Private _ListeParam_Filtre As String = ""
    ''' <summary>
    ''' Field selection table. Fill_Liste_Parametrable_Actions tests every candidate column against
    ''' it through FieldChecked, so it must be assigned before that method is called.
    ''' </summary>
    Private _dt_Champs As dsListeConfig.dtListeChampDataTable

    'Résultat en retour d'une fonction 
    Private _Result_Id As Integer
    Private _Result_Libelle As String
    Private _Result_Count As Integer
    ''' <summary>
    ''' SQL text recorded by Fill_Liste_Parametrable_Actions before it executes. f_Catch_Error
    ''' appends it to the error message when it is not empty, and f_Raz_Result clears it.
    ''' </summary>
    Private _Result_Request As String = ""
    ''' <summary>
    ''' Filled by f_Catch_Error just before it raises, and cleared by f_Raz_Result. It keeps its
    ''' value between calls that do not reset it.
    ''' </summary>
    Private _ErrorMsg As String = ""

    ''' <summary>
    ''' Uses connection number 1, so the provider is built on g_Cnx1.
    ''' </summary>
    Sub New(ByVal p_Id_env As Integer, ByVal p_Id_contexte As eSchemaContexteAction)
        Me.New(p_Id_env, p_Id_contexte, 1)
    End Sub

    Sub New(ByVal p_Id_env As Integer, ByVal p_Id_contexte As eSchemaContexteAction, ByVal p_num_connexion As Byte)
        ' The value 1 selects g_Cnx1 and 2 selects g_Cnx2. Any other value goes to f_Catch_Error,
        ' which raises, so construction stops before the provider is used. That message has no
        ' Request line, because _Result_Request is still empty at this point.
        Select Case p_num_connexion
            Case 1 : _DataObjectProvider = New claDataObjectProvider(g_Cnx1)                        ' Création de l'objet provider 1
            Case 2 : _DataObjectProvider = New claDataObjectProvider(g_Cnx2)
            Case Else : f_Catch_Error("Internal error : incorrect connexion number", "New")
        End Select

        _Id_env = p_Id_env
        _Id_contexte = p_Id_contexte

        ' Maps the context to its key column. For example, the contact context gives id_contact,
        ' so Count_ByIdcle(12) counts rows where id_contact = 12.
        Select Case _Id_contexte
            Case eSchemaContexteAction.societe : _Column_Cle = "id_societe"
            Case eSchemaContexteAction.etablissement : _Column_Cle = "id_etablissement"
            Case eSchemaContexteAction.contact : _Column_Cle = "id_contact"
            Case eSchemaContexteAction.opportunite : _Column_Cle = "id_opport"
            Case Else : _Column_Cle = ""
        End Select

        ' The list query's WHERE clause depends on the context, so for aucun no list adapter
        ' exists and Fill_Liste_Action has nothing to fill with.
        If _Id_contexte <> eSchemaContexteAction.aucun Then
            f_Initialiser_Adapter_Liste()
        End If

        ' The detail adapter does not depend on the context, so it is built in every case.
        f_Initialiser_Adapter_Detail()
    End Sub

    ReadOnly Property Result_Id() As Integer
        Get
            Return _Result_Id
        End Get
    End Property

    ReadOnly Property Result_Libelle() As String
        Get
            Return _Result_Libelle
        End Get
    End Property

    ReadOnly Property Result_Count() As Integer
        Get
            Return _Result_Count
        End Get
    End Property

    ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    ReadOnly Property Result_Request() As String
        Get
            Return _Result_Request
        End Get
    End Property

    ''' <summary>
    ''' While False, which is the default, Fill_Liste_Parametrable_Actions adds "ac.annule = 0".
    ''' Rows flagged by Remove_Action are then left out of the parametrable list.
    ''' </summary>
    Property ListeParam_InclureAnnules() As Boolean
        Get
            Return _ListeParam_InclureAnnules
        End Get
        Set(ByVal Value As Boolean)
            _ListeParam_InclureAnnules = Value
        End Set
    End Property

    Property ListeParam_Filtre() As String
        Get
            Return _ListeParam_Filtre
        End Get
        Set(ByVal Value As String)
            _ListeParam_Filtre = Value
        End Set
    End Property

    Property dt_Champs() As dsListeConfig.dtListeChampDataTable
        Get
            Return _dt_Champs
        End Get
        Set(ByVal Value As dsListeConfig.dtListeChampDataTable)
            _dt_Champs = Value
        End Set
    End Property

#Region "Private function"

    ''' <summary>
    ''' Builds the message from the given text, the phase name and, when a request was recorded, the
    ''' SQL text. It then raises error vbObjectError + 513 with that message. A failure therefore
    ''' reaches the caller as an exception carrying ErrorMsg, not as a False return value.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)

        _ErrorMsg = p_ErrorMsg & vbCrLf & _
                    "Phase   : ClaDataSocietes / " & p_ErrorPhase
        If Not String.IsNullOrEmpty(_Result_Request) Then
            _ErrorMsg &= vbCrLf & "Request : " & _Result_Request
        End If
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub

    ''' <summary>
    ''' Resets every result output to zero or an empty string. Count_ByIdcle,
    ''' Fill_Liste_Parametrable_Actions and Fill_Liste_TypeAction_CodeLibelle call it first. The
    ''' detail, list, remove and unremove methods do not call it.
    ''' </summary>
    Private Sub f_Raz_Result()
        _Result_Id = 0
        _Result_Libelle = ""
        _Result_Count = 0
        _Result_Request = ""
        _ErrorMsg = ""
    End Sub

#End Region

    ''' <summary>
    ''' Builds the grid query: action columns plus display names in the form "nom, prenom" for the
    ''' three user roles, the opportunity subject, and company fields. Those joins are LEFT OUTER,
    ''' so an action without a company, user or opportunity is kept. The type join is an inner JOIN,
    ''' so an action whose id_type_action has no crmp_type_action row is dropped.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste()
        ' Construction de l'objet DataAdapter de la DataGrid des Actions
        '---------------------------------------------------------------
        _DataAdapter_Liste = _DataObjectProvider.NewDataAdapter()                       ' Création de l'objet DataAdapter

        With _DataAdapter_Liste
            .SelectText = "SELECT ac.id_action, ac.id_famille_action, ac.id_type_action, ac.recu, ac.recu AS recu_2"
            .SelectText &= ", ac.objet, ac.id_etat_action, ac.id_priorite, ac.categorie, ac.sous_categorie"
            .SelectText &= ", ac.id_opport, ac.id_contact"
            .SelectText &= ", ac.date_creation, ac.date_action, ac.date_echeance, ac.date_cloture"
            .SelectText &= ", ac.id_user_creation, ac.id_user_action, ac.id_user_cloture"
            .SelectText &= ", us1.nom + ', ' + us1.prenom AS lib_user_creation"
            .SelectText &= ", us2.nom + ', ' + us2.prenom AS lib_user_action"
            .SelectText &= ", us3.nom + ', ' + us3.prenom AS lib_user_cloture"
            ' Returns an empty string when id_opport is 0, instead of the op.objet value that
            ' comes from the outer join.
            .SelectText &= ", (CASE WHEN (ac.id_opport = 0) THEN '' ELSE op.objet END) AS objet_opport"
            .SelectText &= ", ac.id_societe, so.lib_societe, so.id_commercial, so.id_commercial_2, so.id_commercial_3, so.id_suivi_affaire"
            .SelectText &= ", ac.id_etablissement, so.id_groupe, ta.lib_type_action, ac.annule"

            .SelectText &= " FROM crmd_action ac"
            .SelectText &= " LEFT OUTER JOIN crmd_societe so ON ac.id_societe = so.id_societe"
            .SelectText &= " LEFT OUTER JOIN crmp_user us1 ON ac.id_user_creation = us1.id_user"
            .SelectText &= " LEFT OUTER JOIN crmp_user us2 ON ac.id_user_action = us2.id_user"
            .SelectText &= " LEFT OUTER JOIN crmp_user us3 ON ac.id_user_cloture = us3.id_user"
            .SelectText &= " LEFT OUTER JOIN crmd_opport_info op ON ac.id_opport = op.id_opport"

            .SelectText &= " JOIN crmp_type_action ta ON ac.id_type_action = ta.id_type_action"
            ' The "ac.id_action = 0 OR" prefix keeps any row whose id is 0 in every context,
            ' whatever its environment or key. The Select below appends the parenthesised
            ' condition for the context.
            .SelectText &= " WHERE ac.id_action = 0 OR "

            Select Case _Id_contexte
                ' The outsider context is not tied to a key value. It keeps actions whose
                ' id_etat_action is below 2, or whose date_cloture is later than @date_cloture.
                ' @id_cle is still registered here because Fill_Liste_Action assigns it for every
                ' context.
                Case eSchemaContexteAction.outsider
                    .SelectText &= "(ac.id_env = " & _Id_env.ToString
                    .SelectText &= "AND (ac.id_etat_action < 2"
                    .SelectText &= " OR  ac.date_cloture > @date_cloture))"
                    .AddSelectParameter("@id_cle", "", eDataType.Integer, False)

                ' This branch filters through the joined company's id_groupe, so an action with no
                ' matching company row cannot match a group.
                Case eSchemaContexteAction.groupe
                    .SelectText &= "(ac.id_env = " & _Id_env.ToString & " AND ac.annule = 0 AND so.id_groupe = @id_cle)"
                    .AddSelectParameter("@id_cle", "id_groupe", eDataType.Integer, False)

                Case eSchemaContexteAction.societe
                    .SelectText &= "(ac.id_env = " & _Id_env.ToString & " AND ac.annule = 0 AND ac.id_societe = @id_cle)"
                    .AddSelectParameter("@id_cle", "id_societe", eDataType.Integer, False)

                Case eSchemaContexteAction.etablissement
                    .SelectText &= "(ac.id_env = " & _Id_env.ToString & " AND ac.annule = 0 AND ac.id_etablissement = @id_cle)"
                    .AddSelectParameter("@id_cle", "id_etablissement", eDataType.Integer, False)

                Case eSchemaContexteAction.contact
                    .SelectText &= "(ac.id_env = " & _Id_env.ToString & " AND ac.annule = 0 AND ac.id_contact = @id_cle)"
                    .AddSelectParameter("@id_cle", "id_contact", eDataType.Integer, False)

                Case eSchemaContexteAction.opportunite
                    .SelectText &= "(ac.id_env = " & _Id_env.ToString & " AND ac.annule = 0 AND ac.id_opport = @id_cle)"
                    .AddSelectParameter("@id_cle", "id_opport", eDataType.Integer, False)

                ' Matches the user in any of the three roles (creator, performer, closer), reusing
                ' the same @id_cle value three times.
                Case eSchemaContexteAction.utilisateur
                    .SelectText &= "(ac.id_env = " & _Id_env.ToString & " AND ac.annule = 0"
                    .SelectText &= " AND (ac.id_user_creation = @id_cle "
                    .SelectText &= "  OR  ac.id_user_action = @id_cle "
                    .SelectText &= "  OR  ac.id_user_cloture = @id_cle))"
                    .AddSelectParameter("@id_cle", "", eDataType.Integer, False)
            End Select

            ' @date_cloture is registered for every context, though only the outsider SQL refers
            ' to it. Fill_Liste_Action sets it on every call.
            .AddSelectParameter("@date_cloture", "date_cloture", eDataType.Date, False)

            ' Génération du code de mapping de la Grid
            .AddTableMappings("crmd_action")                                    ' Définition des noms de colonnes de la BDD

        End With
    End Sub

    ''' <summary>
    ''' Builds the single-action adapter. It reads one crmd_action row by id and carries the
    ''' parameters for insert, update and the update key, all mapped to the crmd_action table.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail()
        ' Construction de l'objet DataAdapter de définition de l'Action
        '----------------------------------------------------------------
        _DataAdapter_Detail = _DataObjectProvider.NewDataAdapter()                       ' Création de l'objet DataAdapter

        ' Génération du code de mapping de la Grid
        _DataAdapter_Detail.AddTableMappings("crmd_action")                                    ' Définition des noms de colonnes de la BDD

        With _DataAdapter_Detail
            ' Fill_Detail_Action reassigns @id_action before each fill.
            .AddSelectParameter("@id_action", "id_action", eDataType.Integer, False)
            .SelectText = "SELECT * FROM crmd_action WHERE id_action = @id_action "

            ' Columns registered through AddWriteParameter. id_env, id_action, date_creation and
            ' id_user_creation are registered below only through AddInsertParameter.
            .AddWriteParameter("@annule", "annule", eDataType.Boolean, False)
            .AddWriteParameter("@id_famille_action", "id_famille_action", eDataType.Tinyint, False)
            .AddWriteParameter("@id_type_action", "id_type_action", eDataType.Integer, False)
            .AddWriteParameter("@id_etat_action", "id_etat_action", eDataType.Tinyint, False)
            .AddWriteParameter("@recu", "recu", eDataType.Boolean, False)
            .AddWriteParameter("@id_priorite", "id_priorite", eDataType.Tinyint, False)
            .AddWriteParameter("@id_societe", "id_societe", eDataType.Integer, False)
            .AddWriteParameter("@id_etablissement", "id_etablissement", eDataType.Integer, False)
            .AddWriteParameter("@id_contact", "id_contact", eDataType.Integer, False)
            .AddWriteParameter("@id_opport", "id_opport", eDataType.Integer, False)
            .AddWriteParameter("@objet", "objet", eDataType.String, False)
            .AddWriteParameter("@memo_objet", "memo_objet", eDataType.Text, False)
            .AddWriteParameter("@memo_compte_rendu", "memo_compte_rendu", eDataType.Text, False)
            .AddWriteParameter("@categorie", "categorie", eDataType.String, False)
            .AddWriteParameter("@sous_categorie", "sous_categorie", eDataType.String, False)
            .AddWriteParameter("@date_action", "date_action", eDataType.Date, False)
            .AddWriteParameter("@date_debut_encours", "date_debut_encours", eDataType.Date, False)
            .AddWriteParameter("@date_cloture", "date_cloture", eDataType.Date, False)
            .AddWriteParameter("@date_echeance", "date_echeance", eDataType.Date, False)
            .AddWriteParameter("@id_user_action", "id_user_action", eDataType.Smallint, False)
            .AddWriteParameter("@id_user_cloture", "id_user_cloture", eDataType.Smallint, False)

            .AddInsertParameter("@id_env", "id_env", eDataType.Tinyint, False)
            .AddInsertParameter("@id_action", "id_action", eDataType.Integer, False)
            .AddInsertParameter("@date_creation", "date_creation", eDataType.Date, False)
            .AddInsertParameter("@id_user_creation", "id_user_creation", eDataType.Smallint, False)

            ' id_action is the only key parameter, so each write targets exactly one row by its
            ' id.
            .AddWhereParameter("@id_action", "id_action", eDataType.Integer, False)

            ' Called last, once every select, write, insert and where parameter has been
            ' registered on the adapter.
            .BuildWriteCommands()
        End With
    End Sub

    ''' <summary>
    ''' Fills a new row with defaults before it is saved. Every foreign id is set to 0, the value
    ''' the list query's CASE treats as "no opportunity". Dates and id_user_cloture are not set
    ''' here.
    ''' </summary>
    Public Sub Init_Row_Action(ByVal Row As dsAction0.crmd_actionRow)
        With Row
            .id_action = 0
            .id_env = _Id_env
            .annule = False
            .id_famille_action = 1              ' famille AUTRE ACTION
            .id_type_action = 0                     ' type inconnu
            .id_etat_action = 0                     ' état pré-enregistré
            .recu = False
            .id_priorite = 1                        ' priorité moyenne
            .id_societe = 0
            .id_etablissement = 0
            .id_contact = 0
            .id_opport = 0
            .objet = ""
            .memo_objet = ""
            .memo_compte_rendu = ""
            .categorie = ""
            .sous_categorie = ""
            .id_user_creation = 0
            .id_user_action = 0
        End With
    End Sub

#Region "Méthodes de lecture des tables"

    '*************************************************************************************
    Public Function Fill_Detail_Action(ByVal ds As dsAction0, _
                                       ByVal p_id_Action As Integer) As Boolean
        '*************************************************************************************
        '   Lecture des données Action                                              
        '*************************************************************************************
        Dim DA As claDataAdapter

        DA = _DataAdapter_Detail

        ' Only the action id changes between calls; the SQL and mappings were fixed in
        ' f_Initialiser_Adapter_Detail.
        DA.SelectParameters("@id_action") = p_id_Action

        ' When the fill fails, the adapter's own ErrorMsg goes to f_Catch_Error together with the
        ' method name as the phase.
        If DA.Fill(ds) = False Then
            f_Catch_Error(DA.ErrorMsg, "Fill_Detail_Action")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends the changed rows of ds through the detail adapter's write commands, which
    ''' BuildWriteCommands prepared.
    ''' </summary>
    Public Function Update_Detail_Action(ByVal ds As dsAction0) As Boolean
        Dim DA As claDataAdapter

        DA = _DataAdapter_Detail

        ' An update failure reports the adapter's ErrorMsg with this method's name as the phase.
        If DA.Update(ds) = False Then
            f_Catch_Error(DA.ErrorMsg, "Update_Detail_Action")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' p_id_cle is a group, company, site, contact, opportunity or user id, depending on the
    ''' context. p_date_cloture is used only by the outsider SQL. Both values are assigned on every
    ''' call.
    ''' </summary>
    Public Function Fill_Liste_Action(ByVal ds As dsAction1, ByVal p_id_cle As Integer, ByVal p_date_cloture As Date) As Boolean
        Dim DA As claDataAdapter

        DA = _DataAdapter_Liste
        DA.SelectParameters("@id_cle") = p_id_cle
        DA.SelectParameters("@date_cloture") = p_date_cloture

        ' A fill failure reports the adapter's ErrorMsg with this method's name as the phase.
        If DA.Fill(ds) = False Then
            f_Catch_Error(DA.ErrorMsg, "Fill_Liste_Action")
            Return False
        Else
            Return True
        End If

    End Function

#End Region

#Region "Méthodes de mise à jour des tables"

    '*************************************************************************************
    Public Function Remove_Action(ByVal p_id_Action As Integer) As Boolean
        '*************************************************************************************
        '   Suppression d'une Action                                             
        '*************************************************************************************
        Dim DC As claDataCommand

        ' Creates a fresh command on the instance's connection for this single statement.
        DC = _DataObjectProvider.NewDataCommand()                       ' Création de l'objet DataCommand

        With DC
            ' Soft delete: the row stays in the table with annule = 1. The list queries,
            ' Count_ByIdcle and the parametrable list (unless InclureAnnules is set) filter on
            ' annule = 0. For example, Remove_Action(42) runs "UPDATE crmd_Action SET annule = 1
            ' WHERE id_Action = 42".
            .CommandText = "UPDATE crmd_Action SET annule = 1 WHERE id_Action = " & p_id_Action.ToString

            If .ExecuteNonQuery = False Then
                f_Catch_Error(.ErrorMsg, "Remove_Action")
                Return False
            Else
                Return True
            End If
        End With

    End Function

    Public Function UnRemove_Action(ByVal p_id_Action As Integer) As Boolean
        Dim DC As claDataCommand

        DC = _DataObjectProvider.NewDataCommand()                       ' Création de l'objet DataCommand

        With DC
            ' Reverses Remove_Action by setting annule back to 0, which makes the row visible
            ' again to every annule = 0 filter.
            .CommandText = "UPDATE crmd_Action SET annule = 0 WHERE id_Action = " & p_id_Action.ToString

            If .ExecuteNonQuery = False Then
                f_Catch_Error(.ErrorMsg, "UnRemove_Action")
                Return False
            Else
                Return True
            End If
        End With

    End Function

#End Region

#Region "Méthodes utilitaires"

    '*************************************************************************************
    Public Function Count_ByIdcle(ByVal p_id_cle As Integer) As Boolean
        '*************************************************************************************
        ' Retourne le nombre d'Action actives d'un contexte
        '*************************************************************************************
        Dim DC As claDataCommand

        ' Creates a fresh command for the count query.
        DC = _DataObjectProvider.NewDataCommand()                       ' Création de l'objet DataCommand

        ' Clears the previous results so that Result_Count reflects only this call.
        f_Raz_Result()

        With DC
            ' Example: with the societe context and p_id_cle 7, the SQL is "SELECT count(*) FROM
            ' crmd_Action WHERE id_societe = 7 AND annule = 0". Only active rows are counted.
            .CommandText = "SELECT count(*) FROM crmd_Action WHERE " & _Column_Cle & " = " & p_id_cle.ToString & " AND annule = 0"
            If .ExecuteScalar = False Then
                f_Catch_Error(.ErrorMsg, "Count_ByIdcle")
                Return False
            Else
                ' The count is exposed through Result_Count; the function itself returns only the
                ' success flag.
                _Result_Count = .Result
                Return True
            End If
        End With

    End Function

#End Region

#Region "Méthodes de lecture de la des liste paramétrables Action"

    '*************************************************************************************
    Public Function Fill_Liste_Parametrable_Actions(ByVal ds As DataSet, ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean
        '*************************************************************************************
        ' Lecture des données à partir de la requete SELECT
        '*************************************************************************************
        Dim DA As claDataAdapter
        Dim DC As claDataCommand
        Dim DT As dsAction0.crmd_actionDataTable
        Dim DC_Col As DataColumn
        Dim Liste_ChampsSelect As String
        Dim Liste_ChampsGroupBy As String
        Dim Where_Select As String
        Dim Join_Select As String
        Dim Champ_Select As String
        Dim OnVousMatE As Boolean


        ' An empty typed table used only as a catalogue of crmd_action column names. Only columns
        ' defined in dsAction0 can reach the select list with the ac prefix.
        DT = New dsAction0.crmd_actionDataTable

        Champ_Select = ""

        Liste_ChampsSelect = ""
        Liste_ChampsGroupBy = ""
        Join_Select = ""
        Where_Select = ""
        OnVousMatE = False              ' On ne vous mat-E pas pour ajouter le Group by dans la requete

        ' The company join is always present. The group, commercial, suivi_affaire, dern_etat and
        ' categorie joins below, and any caller filter, may refer to the alias so.
        Join_Select = "LEFT OUTER JOIN crmd_societe so ON ac.id_societe = so.id_societe "

        ' Construction de la liste des champs de la table ACTION
        '--------------------------------------------------------
        For Each DC_Col In DT.Columns
            ' Each checked column is appended with a trailing comma to both the select list and
            ' the group-by list; the final commas are trimmed after the loop.
            If _dt_Champs.FieldChecked(DC_Col.ColumnName) Then
                Champ_Select = "ac." & DC_Col.ColumnName & ","
                Liste_ChampsSelect &= Champ_Select
                Liste_ChampsGroupBy &= Champ_Select
            End If
        Next

        ' Construction de la liste des champs des tables de jointure
        '-----------------------------------------------------------
        If _dt_Champs.FieldChecked("lib_type_action") Then
            ' Selecting the type label also adds the ta join, so a caller filter may refer to ta
            ' only when this field is checked.
            Champ_Select = "ta.lib_type_action,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
            Join_Select &= "LEFT OUTER JOIN crmp_type_action ta ON ac.id_type_action = ta.id_type_action "
        End If

        ' Champs de la table USER relative à "créateur de l'action"
        If _dt_Champs.FieldChecked("nom_user_creation", "email_user_creation") Then
            ' The two-name FieldChecked call gates the us1 join, and the inner tests add each
            ' field separately. Choosing nom_user_creation also selects us1.email without an
            ' alias. The group-by entries end in ", ", which the later TrimEnd also strips.
            If _dt_Champs.FieldChecked("nom_user_creation") Then
                Liste_ChampsSelect &= "us1.nom + ', ' + us1.prenom AS nom_user_creation,us1.email,"
                Liste_ChampsGroupBy &= "us1.nom + ', ' + us1.prenom,us1.email, "
            End If
            If _dt_Champs.FieldChecked("email_user_creation") Then
                Liste_ChampsSelect &= "us1.email AS email_user_creation,"
                Liste_ChampsGroupBy &= "us1.email, "
            End If

            Join_Select &= "LEFT OUTER JOIN crmp_user us1 ON ac.id_user_creation = us1.id_user "
        End If

        ' Champs de la table USER relative à "réalisateur de l'action"
        If _dt_Champs.FieldChecked("nom_user_action", "email_user_action") Then
            ' Same pattern for the performer role, on alias us2.
            If _dt_Champs.FieldChecked("nom_user_action") Then
                Liste_ChampsSelect &= "us2.nom + ', ' + us2.prenom AS nom_user_action,us2.email,"
                Liste_ChampsGroupBy &= "us2.nom + ', ' + us2.prenom,us2.email, "
            End If
            If _dt_Champs.FieldChecked("email_user_action") Then
                Liste_ChampsSelect &= "us2.email AS email_user_action,"
                Liste_ChampsGroupBy &= "us2.email, "
            End If

            Join_Select &= "LEFT OUTER JOIN crmp_user us2 ON ac.id_user_action = us2.id_user "
        End If

        ' Champs de la table USER relative à "clôtureur de l'action"
        If _dt_Champs.FieldChecked("nom_user_cloture", "email_user_cloture") Then
            ' Same pattern for the closer role, on alias us3.
            If _dt_Champs.FieldChecked("nom_user_cloture") Then
                Liste_ChampsSelect &= "us3.nom + ', ' + us3.prenom AS nom_user_cloture,us3.email,"
                Liste_ChampsGroupBy &= "us3.nom + ', ' + us3.prenom,us3.email, "
            End If
            If _dt_Champs.FieldChecked("email_user_cloture") Then
                Liste_ChampsSelect &= "us3.email AS email_user_cloture,"
                Liste_ChampsGroupBy &= "us3.email, "
            End If

            Join_Select &= "LEFT OUTER JOIN crmp_user us3 ON ac.id_user_cloture = us3.id_user "
        End If


        ' Champs de la groupe sélectionné
        If _dt_Champs.FieldChecked("lib_groupe") Then
            ' Putting "gr.annule = 0" inside the ON clause keeps the action row and leaves
            ' lib_groupe null when the group is cancelled.
            Champ_Select = "gr.lib_groupe,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
            Join_Select &= "LEFT OUTER JOIN crmd_groupe gr ON (so.id_groupe = gr.id_groupe AND gr.annule = 0) "
        End If

        ' Champs de l'établissement sélectionné
        If _dt_Champs.FieldChecked("lib_etablis") Then
            ' The establishment is joined from the action's own id_etablissement, not through the
            ' company; a cancelled establishment again yields null rather than dropping the row.
            Champ_Select = "et.lib_etablis,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
            Join_Select &= "LEFT OUTER JOIN crmd_etablissement et ON (ac.id_etablissement = et.id_etablissement AND et.annule = 0) "
        End If

        ' Champs propres à chaque société.
        If _dt_Champs.FieldChecked("lib_societe") Then
            ' These company columns need no extra join, since the so join is always present.
            Champ_Select = "so.lib_societe,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
        End If
        If _dt_Champs.FieldChecked("cod_societe_erp") Then
            Champ_Select = "so.cod_societe_erp,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
        End If

        If _dt_Champs.FieldChecked("id_type_relation") Then
            Champ_Select = "so.id_type_relation,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
        End If

        If _dt_Champs.FieldChecked("id_potentiel") Then
            Champ_Select = "so.id_potentiel,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
        End If

        If _dt_Champs.FieldChecked("lib_commercial") Then
            Champ_Select = "cm1.lib_commercial,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
            Join_Select &= "LEFT OUTER JOIN crmp_commercial cm1 ON so.id_commercial = cm1.id_commercial "
        End If
        ' The second and third commercials reuse crmp_commercial under aliases cm2 and cm3. Their
        ' selected columns are renamed lib_commercial_2 and lib_commercial_3, while the group-by
        ' list uses the raw column.
        If _dt_Champs.FieldChecked("lib_commercial_2") Then
            Liste_ChampsSelect &= "cm2.lib_commercial AS lib_commercial_2,"
            Liste_ChampsGroupBy &= "cm2.lib_commercial,"
            Join_Select &= "LEFT OUTER JOIN crmp_commercial cm2 ON so.id_commercial_2 = cm2.id_commercial "
        End If
        If _dt_Champs.FieldChecked("lib_commercial_3") Then
            Liste_ChampsSelect &= "cm3.lib_commercial AS lib_commercial_3,"
            Liste_ChampsGroupBy &= "cm3.lib_commercial,"
            Join_Select &= "LEFT OUTER JOIN crmp_commercial cm3 ON so.id_commercial_3 = cm3.id_commercial "
        End If

        If _dt_Champs.FieldChecked("lib_suivi_affaire") Then
            Champ_Select = "af.lib_suivi_affaire,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
            Join_Select &= "LEFT OUTER JOIN crmp_suivi_affaire af ON so.id_suivi_affaire = af.id_suivi_affaire "
        End If

        If _dt_Champs.FieldChecked("lib_dern_etat") Then
            Champ_Select = "de.lib_dern_etat,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
            Join_Select &= "LEFT OUTER JOIN crmp_dern_etat de ON so.id_dern_etat = de.id_dern_etat "
        End If

        If _dt_Champs.FieldChecked("lib_categorie") Then
            Champ_Select = "ca.lib_categorie,"
            Liste_ChampsSelect &= Champ_Select
            Liste_ChampsGroupBy &= Champ_Select
            Join_Select &= "LEFT OUTER JOIN crmp_categorie ca ON so.id_categorie = ca.id_categorie "
        End If

        ' Champs du contact concerné par l'action
        If _dt_Champs.FieldChecked("nom_contact") OrElse _dt_Champs.FieldChecked("prenom_contact") Then
            ' Checking either name field brings both. ISNULL turns a missing or cancelled contact
            ' into empty strings instead of nulls.
            Liste_ChampsSelect &= "ISNULL(co.nom,'') AS nom_contact,ISNULL(co.prenom,'') AS prenom_contact,"
            Liste_ChampsGroupBy &= "co.nom,co.prenom,"
            Join_Select &= "LEFT OUTER JOIN crmd_contact co ON (ac.id_contact = co.id_contact AND co.annule = 0) "
        End If

        ' Champs de l'information opportunité
        If _dt_Champs.FieldChecked("objet_opport", "id_etat_opport") Then
            ' Either opportunity field adds the opi join. Cancelled opportunities are excluded
            ' inside the ON clause, so their actions remain with null values.
            If _dt_Champs.FieldChecked("objet_opport") Then
                Liste_ChampsSelect &= "opi.objet AS objet_opport,"
                Liste_ChampsGroupBy &= "opi.objet,"
            End If
            If _dt_Champs.FieldChecked("id_etat_opport") Then
                Liste_ChampsSelect &= "opi.id_etat_opport,"
                Liste_ChampsGroupBy &= "opi.id_etat_opport,"
            End If

            Join_Select &= "LEFT OUTER JOIN crmd_opport_info opi ON (ac.id_opport = opi.id_opport AND opi.annule = 0) "
        End If

        '-------------------------------------------------------------------------
        ' Construction des critères de restriction des lignes de l'Action (WHERE)
        '-------------------------------------------------------------------------

        ' Critères propre à l'environnement de l'utilisateur
        Where_Select &= "ac.id_env = " & _Id_env.ToString

        ' Si on ne veut pas voir les lignes annulées
        If Not _ListeParam_InclureAnnules Then
            ' Alors il faut n'afficher que les lignes actives
            Where_Select &= " AND ac.annule = 0 "
        End If

        ' Filtrage complémentaire
        If _ListeParam_Filtre.Length > 0 Then
            ' Example: with environment 3, InclureAnnules False and the filter "so.id_groupe = 9",
            ' the WHERE text becomes "ac.id_env = 3 AND ac.annule = 0  AND so.id_groupe = 9".
            Where_Select &= " AND " & _ListeParam_Filtre
        End If

        ' Strips trailing commas and spaces. For example, "ac.objet,us1.email, " becomes
        ' "ac.objet,us1.email".
        Liste_ChampsSelect = Liste_ChampsSelect.TrimEnd(New Char() {" "c, ","c})
        Liste_ChampsGroupBy = Liste_ChampsGroupBy.TrimEnd(New Char() {" "c, ","c})

        ' Resets the results before either branch, so Result_Request and Result_Count describe
        ' only this call.
        f_Raz_Result()

        ' Count mode reuses the same joins and WHERE text but not the field list, so it counts the
        ' rows the record query would return without GROUP BY.
        If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Count Then
            DC = _DataObjectProvider.NewDataCommand()
            With DC
                .CommandText = "SELECT count(*) FROM crmd_action ac "
                .CommandText &= Join_Select
                .CommandText &= " WHERE " & Where_Select
                ' The SQL is recorded before execution so that f_Catch_Error can include it in the
                ' raised message. The phase passed here is empty.
                _Result_Request = .CommandText

                If .ExecuteScalar = False Then
                    f_Catch_Error(.ErrorMsg, "")
                    Return False
                End If
                _Result_Count = .Result
            End With
            Return True

        Else
            ' A new adapter is created on every call, because the select list changes with the
            ' fields chosen in _dt_Champs. Results are mapped to the table name dt_liste.
            DA = _DataObjectProvider.NewDataAdapter()
            With DA
                .SelectText = " SELECT " & Liste_ChampsSelect & " FROM crmd_action ac "
                .SelectText &= Join_Select
                .SelectText &= " WHERE " & Where_Select

                ' GROUP BY is added only when OnVousMatE is True; it is set to False above.
                If OnVousMatE Then
                    .SelectText &= " GROUP BY " & Liste_ChampsGroupBy
                End If

                .AddTableMappings("dt_liste")                                    ' Définition des noms de colonnes de la BDD

                ' Recorded before any fill, so the SQL is available even if the fill raises.
                _Result_Request = .SelectText

                ' Only renvoyer_Enregistrements fills ds. Any other request value, apart from the
                ' count mode, builds the SQL, stores it in Result_Request and returns True without
                ' querying.
                If p_Demande_Requete = eDemandeRequeteSQL.renvoyer_Enregistrements Then
                    If .Fill(ds) = False Then
                        f_Catch_Error(.ErrorMsg, "Fill_Liste_Parametrable_Actions")
                        Return False
                    End If
                    Return True
                End If
            End With

        End If

        Return True

    End Function

    ''' <summary>
    ''' Maps an opportunity amount field name to a WHERE fragment on a state code, and appends the
    ''' same codes, each followed by a comma, to the ByRef p_Filtre. For example,
    ''' "mtt_opp_ouvert_gagne" returns " IN (0,5)" and turns an empty p_Filtre into "0,5,".
    ''' </summary>
    Private Function f_Construire_Filtre_Opportunites(ByVal p_FieldName As String, ByRef p_Filtre As String) As String
        Dim Filtre_Where As String

        Select Case p_FieldName
            Case "mtt_opp_ouvert", "mttpon_opp_ouvert"
                Filtre_Where = "=0"
                p_Filtre &= "0,"

            Case "mtt_opp_gagne"
                Filtre_Where = "=5"
                p_Filtre &= "5,"

            Case "mtt_opp_ouvert_gagne", "mttpon_opp_ouvert_gagne"
                Filtre_Where = " IN (0,5)"
                p_Filtre &= "0,5,"

            Case "mtt_opp_abandon"
                Filtre_Where = "=3"
                p_Filtre &= "3,"

            Case "mtt_opp_perdu"
                Filtre_Where = "=4"
                p_Filtre &= "4,"

            Case "mtt_opp_abandon_perdu"
                Filtre_Where = " IN (3,4)"
                p_Filtre &= "3,4,"

            ' An unknown name returns a bracketed marker containing the field name and leaves
            ' p_Filtre unchanged.
            Case Else
                Filtre_Where = "[ERREUR FILTRE OPPORTUNITE " & p_FieldName & "]"

        End Select

        Return Filtre_Where

    End Function


#End Region

#Region "Méthodes de lecture des listes de codes libellés"

    ''' <summary>
    ''' Fills a code/label list of the action types for the environment, carrying id_famille_action
    ''' and recu along. The caller's p_Filtre is appended after " AND " when it is not empty.
    ''' </summary>
    Public Function Fill_Liste_TypeAction_CodeLibelle(ByRef ds As DataSet, ByVal p_Filtre As String) As Boolean
        Dim DA As claDataAdapter

        DA = _DataObjectProvider.NewFillAdapter()

        f_Raz_Result()

        With DA
            .SelectText = "SELECT id_type_action AS code, lib_type_action AS libelle, id_famille_action, recu" & _
                          " FROM crmp_type_action WHERE id_env = " & _Id_env.ToString
            If Not String.IsNullOrEmpty(p_Filtre) Then
                .SelectText &= " AND " & p_Filtre
            End If
            ' Sorts on the libelle alias defined in the select list, so the order follows the
            ' label text.
            .SelectText &= " ORDER BY libelle"
            .AddTableMappings("crmp_type_action")
            If .Fill(ds) = False Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_TypeAction_CodeLibelle")
                Return False
            Else
                Return True
            End If
        End With

    End Function

#End Region

    ''' <summary>
    ''' Reads the crmd_action column names through g_Cnx1, whatever connection the constructor
    ''' chose, and returns them lowercased in the order FillColumnList supplied them.
    ''' </summary>
    Public Function Get_ColumnList() As ArrayList
        Dim FullList_ColumnList As New ArrayList
        Dim Filtered_ColumnList As New ArrayList
        Dim Column_Name As String

        g_Cnx1.FillColumnList("crmd_action", FullList_ColumnList)

        For Each Column_Name In FullList_ColumnList
            ' Lowercases each name, so callers can compare against lowercase column names without
            ' worrying about case.
            Filtered_ColumnList.Add(Column_Name.ToLower)
        Next

        Return Filtered_ColumnList
    End Function

End Class
