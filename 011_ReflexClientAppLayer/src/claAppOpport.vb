Option Explicit On 
Imports System.Data
Imports CalreVo.DataLayer.SqlDataLayer
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Kernel
Imports System.Windows.Forms

''' -----------------------------------------------------------------------------
''' Project	 : AppLayer
''' Class	 : claAppOpport
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' La couche applicative des opportunités.
''' </summary>
''' -----------------------------------------------------------------------------
'''
Public Class claAppOpport

    ''' <summary>La bag.</summary>
    Private _oBag As claBag

    ' Couche data.
    ''' <summary>
    ''' Couche data.
    ''' </summary>
    Private _DataOpport As claDataOpport

    Private _AppModif As claAppModif
    Private _DataSociete As claDataSociete

    ' Couche applicative.
    Private _AppCache As claAppCache

    ' Couche Data.
    Private _DataAction As claDataAction

    ' Privileges.
    Private _Option_Toutes As Boolean
    Private _Option_Equipe As Boolean

    ' Resultat de copie d'objet.
    Private _Result_Objet As String = ""

    ' Environnement de Sql Server : ce champ est utile pour vérifier les script SQL via l'analyseur de requêtes.
    Private _Id_env As Integer
    Private _Id_user As Integer

    ' Gestion des erreurs.
    Private _ErrorMsg As String = ""

    ''' <summary>Propriété ErrorMsg</summary>
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Propriété Result_Objet.
    ''' </summary>
    ReadOnly Property Result_Objet() As String
        Get
            Return _Result_Objet
        End Get
    End Property

    ' Propriété générique pour Debugger.
    ReadOnly Property LastRequest() As String
        Get
            ' This returns "" when no data layer exists.
            If _DataOpport Is Nothing Then Return ""
            Return _DataOpport.Result_Request
        End Get
    End Property

    ''' <summary>
    ''' Constructeur.
    ''' </summary>
    Public Sub New(ByVal p_obag As claBag)
        _oBag = p_obag

        ' The ids and both privileges are read once here. Later changes to the profile do not
        ' reach this instance.
        _Id_env = p_obag.UserProfile.Id_Env
        _Id_user = p_obag.UserProfile.Id_User

        ' Création des couches de données.
        _DataOpport = New claDataOpport(_Id_env)

        ' Création couches applicatives.
        _AppModif = New claAppModif
        ' The cache is built with the same environment and user as the data layers.
        _AppCache = New claAppCache(_Id_env, _Id_user, True)

        'Couche data
        _DataSociete = Nothing

        ' Lecture des privilèges.
        _Option_Toutes = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_opportunités_toutes)
        _Option_Equipe = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_opportunités_de_mon_équipe)
    End Sub


    '''<summary>Raz des indicateurs de messages.</summary>
    Private Sub f_Raz_indicateurs()
        ' ErrorMsg is cleared at the start of each write, so it only reports the latest call.
        _ErrorMsg = ""
    End Sub

    ''' <summary>Calculer le retard d'une opport sur sa date de rendez-vous</summary>
    Private Sub f_Calculer_Retard_Row(ByVal p_row As DataRow)
        Dim DateRDV As Date
        ' Only rows whose id_etat_opport is 0 get a computed delay. Every other state is stored as
        ' 0.
        If p_row("id_etat_opport") = 0 Then
            If IsDBNull(p_row("date_sign_prevue")) Then
                ' A missing signature date becomes Date.MaxValue, so the day difference is
                ' negative and the delay is 0.
                DateRDV = Date.MaxValue
            Else
                DateRDV = CType(p_row("date_sign_prevue"), Date)
            End If
            p_row("retard") = f_Calculer_Retard(DateRDV)
        Else
            p_row("retard") = 0
        End If
    End Sub

    ''' <summary>Calculer le retard d'une opport sur sa date de rendez-vous</summary>
    Private Function f_Calculer_Retard(ByVal p_date_Signature As DateTime) As Byte
        ' The day count runs from the signature date to today, so a past date is positive. For
        ' example, 10 days ago gives 2, 3 days ago gives 1, and today or any later date gives 0.
        Dim n As Long = DateDiff(DateInterval.Day, p_date_Signature, Today)
        If n > 7 Then
            Return 2
        ElseIf n > 0 Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Alimentation d'un dataset pour une liste d'opportunités.
    ''' </summary>
    ''' <param name="ds">dsOpport1.</param>
    Public Sub Fill_Liste_Opport(ByVal ds As dsOpport1)

        ds.Clear()

        ' With either visibility privilege, the data layer is passed 0 for both ids. Without one,
        ' it gets the user's commercial and business-follow-up ids.
        If _Option_Toutes Or _Option_Equipe Then
            _DataOpport.Fill_Liste_opport(ds, 0, 0)
        Else
            _DataOpport.Fill_Liste_opport(ds, _oBag.UserProfile.Id_Commercial, _oBag.UserProfile.Id_Suivi_Affaire)
        End If

        For Each row As dsOpport1.crmd_opport_infoRow In ds.crmd_opport_info
            ' Integer division by 10, so a probabilite of 75 gives 7, 100 gives 10 and 9 gives 0.
            row.rang = row.probabilite \ 10
            row.lib_etat_opport = _AppCache.LibFix_EtatOpport(row.id_etat_opport)
            f_Calculer_Retard_Row(row)
            ' Flags are recomputed for every row even when the query was already restricted, so
            ' the display flags always reflect the user's profile.
            Set_Filter_Row(row)
        Next row
    End Sub


    ''' <summary>
    ''' Alimentation d'un dataset pour une liste d'opportunités existantes pour une société.
    ''' </summary>
    ''' <param name="ds">dsOpport1.</param>
    Public Sub Fill_Xref_Societe(ByVal ds As dsOpport1, ByVal p_Id_Societe As Integer)

        ds.Clear()

        _DataOpport.Fill_Xref_Societe(ds, p_Id_Societe)
        ' This uses the same post-processing as Fill_Liste_Opport. No user id is passed to the
        ' query here, so filtre_visible is the only visibility mark on these rows.
        For Each row As dsOpport1.crmd_opport_infoRow In ds.crmd_opport_info
            row.rang = row.probabilite \ 10
            row.lib_etat_opport = _AppCache.LibFix_EtatOpport(row.id_etat_opport)
            f_Calculer_Retard_Row(row)
            Set_Filter_Row(row)
        Next row
    End Sub

    ''' <summary>
    ''' Alimentation d'un dataset pour une liste d'opportunités existantes pour un contact.
    ''' </summary>
    ''' <param name="ds">dsOpport1.</param>
    Public Sub Fill_Xref_Contact(ByVal ds As dsOpport1, ByVal p_Id_Contact As Integer)

        ds.Clear()

        _DataOpport.Fill_Xref_Contact(ds, p_Id_Contact)
        For Each row As dsOpport1.crmd_opport_infoRow In ds.crmd_opport_info
            row.rang = row.probabilite \ 10
            row.lib_etat_opport = _AppCache.LibFix_EtatOpport(row.id_etat_opport)
            f_Calculer_Retard_Row(row)
            Set_Filter_Row(row)
        Next row
    End Sub

    ''' <summary>
    ''' This sets four relation flags and filtre_visible on the row. A row is visible when the
    ''' all-opportunities privilege is held or any flag is True.
    ''' </summary>
    Public Sub Set_Filter_Row(ByVal p_row As dsOpport1.crmd_opport_infoRow)
        ' ----------------------------------------------
        ' Determination de la concordance de l'opport :
        ' on détermine si les caracteristiques de l'opport correspondent
        ' à identificaion de l'utilisateur :
        ' --> vis à vis de lui-même
        ' --> vis à vis de son équipe
        ' --> vis à vis des éléments rattachés à ses société 
        ' ----------------------------------------------

        Dim Mes_operations, Mes_Societes, ma_production, socs_equipe_com As Boolean
        Dim l As claUserProfile = _oBag.UserProfile
        Mes_operations = False
        Mes_Societes = False
        ma_production = False
        socs_equipe_com = False
        ' The > 0 guard keeps a user without a commercial id from matching rows whose ids are 0.
        If _oBag.UserProfile.Id_Commercial > 0 Then
            If p_row.id_commercial = l.Id_Commercial Then
                Mes_operations = True
            End If
        End If
        If l.Id_Commercial > 0 Then
            If p_row.id_commercial_soc = l.Id_Commercial Or _
                p_row.id_commercial_2_soc = l.Id_Commercial Or _
                    p_row.id_commercial_3_soc = l.Id_Commercial Then
                Mes_Societes = True
            End If
        End If
        ' A match on the follow-up id also counts as one of the user's companies.
        If l.Id_Suivi_Affaire > 0 Then
            If p_row.id_suivi_affaire_soc = l.Id_Suivi_Affaire Then
                Mes_Societes = True
            End If
        End If

        ' Team flags are only computed with the team privilege. Otherwise they stay False.
        If _Option_Equipe Then
            If l.TabEquipeCom.Contains(p_row.id_commercial_soc) _
             OrElse l.TabEquipeCom.Contains(p_row.id_commercial_2_soc) _
              OrElse l.TabEquipeCom.Contains(p_row.id_commercial_3_soc) Then
                ' Dans le cas des opérations (et non des sociétés) "l'equipe 
                ' commerciale" est definie sur le commercial de 
                ' l'operation lui meme !
                socs_equipe_com = True
            End If
            ' ma_production looks at the opportunity's own commercial, not the company's.
            If l.TabEquipeCom.Contains(p_row.id_commercial) Then
                ma_production = True
            End If
        End If

        ' With _Option_Toutes every row is visible, but the four flags are still stored for
        ' display.
        Dim autoriser As Boolean = _Option_Toutes OrElse ma_production OrElse socs_equipe_com OrElse Mes_Societes OrElse Mes_operations
        l = Nothing

        ' mise à jour du dataset pour prendre en compte ces indicateurs stoques/affiches :

        p_row.filtre_mes = Mes_operations
        p_row.filtre_messocietes = Mes_Societes
        p_row.filtre_equipe = ma_production
        p_row.filtre_societeequipe = socs_equipe_com
        p_row.filtre_visible = autoriser
    End Sub

    ''' <summary>
    ''' Remplit le dataset avec une nouvelle opportunité vierge.
    ''' </summary>
    ''' <param name="ds">dsOpport.</param>
    ''' Tables : crmd_opport_info.
    Public Sub New_Detail_Opport(ByVal ds As dsOpport0)
        ' ds ends with exactly one initialized row, which Add_Detail_Opport reads at index 0.
        ds.Clear()

        Dim row As dsOpport0.crmd_opport_infoRow = ds.crmd_opport_info.Newcrmd_opport_infoRow
        _DataOpport.Init_Row_Opport(row)
        ds.crmd_opport_info.Addcrmd_opport_infoRow(row)
    End Sub

    ''' <summary>
    ''' Alimentation d'un dataset pour une opportunité existante.
    ''' </summary>
    ''' <param name="ds">dsOpport.</param>
    ''' <param name="p_id_opport">Id de l'opportunité.</param>
    ''' Tables : crmd_opport_info.
    ''' <returns>eAppRetour.</returns>
    Public Function Fill_Detail_Opport(ByVal ds As dsOpport0, _
                                        ByVal p_id_opport As Integer) As eAppRetour
        ' The read goes into a temporary dataset. ds is only cleared once a row exists, so on
        ' AppNoData or errAccesDonnees the caller's ds keeps its previous content.
        Dim dsTemp As New dsOpport0
        ' Retour objet = Initialisation.
        _Result_Objet = ""

        If _DataOpport.Fill_Detail_opport(dsTemp, p_id_opport) Then
            If dsTemp.crmd_opport_info.Rows.Count = 0 Then
                Return eAppRetour.AppNoData
            Else
                Dim soc_row As dsOpport0.crmd_opport_infoRow = CType(dsTemp.crmd_opport_info.Rows(0), dsOpport0.crmd_opport_infoRow)
                Me._Result_Objet = soc_row.objet
                ds.Clear()
                ' ImportRow copies the row's values and its row state into ds.
                ds.crmd_opport_info.ImportRow(soc_row)
                Return eAppRetour.AppOk
            End If
        Else
            Return eAppRetour.errAccesDonnees
        End If
    End Function

    ''' <summary>
    '''     Ajouter un détail opport.
    ''' </summary>
    ''' <param name="ds">Ds.</param>
    Public Function Add_Detail_Opport(ByVal ds As dsOpport0) As Boolean
        ' Steps run inside the transaction begun below: rules, new id, creation trace, first sales
        ' stage, opportunity write, stage write, commit. ds must already hold a row at index 0, as
        ' New_Detail_Opport provides.
        Dim Opp_Etape As New claAppOpportEtape(_Id_env, _Id_user)
        Dim dsEtape0 As New dsOpportEtape0
        Dim row As dsOpport0.crmd_opport_infoRow = CType(ds.crmd_opport_info.Rows(0), dsOpport0.crmd_opport_infoRow)
        Dim etaperow As dsOpportEtape0.crmd_opport_etapeRow

        'Init Messages.
        f_Raz_indicateurs()
        Global.g_DataLayer.BeginTransaction()

        'Vérif Règle.
        If Not f_Rule_Societe(row) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        If Not f_Rule_Objet(row) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Recuperation Nouvelle Opport.
        row.id_opport = CInt(Global.g_DataLayer.GetNextId(eSchemaTable.crmd_opport_info))
        ' An id of 0 is treated as a failure. No message is set, so ErrorMsg stays empty.
        If row.id_opport = 0 Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Trace Creation.
        If Not _AppModif.Trace_Add(eSchemaTable.crmd_opport_info, row.id_opport) Then
            _ErrorMsg = _AppModif.ErrorMsg
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Créer l'etape de vente associée 
        If row.id_scenario_vente = 0 Then
            'L'utilisateur a choisi un scenario qui
            'n'existe pas. 
            _ErrorMsg = g_Local.GetText("_#0046" _
                                      , "Il n'existe pas de scénario de vente pour cette opportunité.")
            Global.g_DataLayer.Rollback()
            Return False
        Else
            ' The first stage of the chosen scenario is built in dsEtape0 for the new id. An
            ' id_etape_vente of 0 on it means the scenario holds no stage.
            Opp_Etape.NewFirst_Detail_opport_etape(dsEtape0, row.id_opport, row.id_scenario_vente)
            etaperow = CType(dsEtape0.crmd_opport_etape.Rows(0), dsOpportEtape0.crmd_opport_etapeRow)
            If etaperow.id_etape_vente = 0 Then
                'Le scénario de vente ne contient aucune étape !
                _ErrorMsg = g_Local.GetText("_#0047" _
                                          , "Il n'existe aucune étape disponible dans le scénario de vente.")
                Global.g_DataLayer.Rollback()
                Return False
            End If
        End If

        ' This must be set before Update_Detail_opport so the stored opportunity already points at
        ' its first stage.
        row.id_etape_courante = etaperow.id_etape_vente

        'Maj.
        If Not _DataOpport.Update_Detail_opport(ds) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        ' The stage row is written only after the opportunity row has been written in the same
        ' transaction.
        If Not Opp_Etape.Add_Detail_opport_etape(dsEtape0, True) Then
            _ErrorMsg = Opp_Etape.ErrorMsg
            Return False
        End If

        Return Global.g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Mise à jour d'un détail opportunité.
    ''' </summary>
    ''' <param name="ds">ds.</param>
    ''' Lignes de DataSet modifiées : 1ere ligne de crmd_opport.
    ''' <returns>Valide ou pas les mises à jour.</returns>
    Public Function Update_Detail_Opport(ByVal ds As dsOpport0) As Boolean
        Dim row As dsOpport0.crmd_opport_infoRow = CType(ds.crmd_opport_info.Rows(0), dsOpport0.crmd_opport_infoRow)

        'Init Messages.
        f_Raz_indicateurs()
        Global.g_DataLayer.BeginTransaction()

        If Not f_Rule_Objet(row) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Trace Modifications.
        If Not _AppModif.Extract_Changes(ds, eSchemaTable.crmd_opport_info, row.id_opport, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'MaJ.
        If Not _DataOpport.Update_Detail_opport(ds) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        Return Global.g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Clôture définitive d'un opportunité.
    ''' </summary>
    ''' <param name="ds">ds.</param>
    ''' Lignes de DataSet modifiées : 1ere ligne de crmd_opport.
    ''' <returns>Valide ou pas les mises à jour.</returns>
    Public Function Update_Cloture_Opport(ByVal ds As dsOpport0) As Boolean
        Dim mon_ds As New dsOpport0
        Dim mon_row As dsOpport0.crmd_opport_infoRow = CType(ds.crmd_opport_info.Rows(0), dsOpport0.crmd_opport_infoRow)

        'Init Messages.
        f_Raz_indicateurs()
        Global.g_DataLayer.BeginTransaction()

        'Récupération du motif de clôture.
        If mon_row.id_etat_opport = 0 Then
            mon_row.id_motif_cloture = 0
        ElseIf mon_row.id_motif_cloture = 0 Then
            _ErrorMsg = g_Local.GetText("_#0048" _
                                          , "Le motif de cloture est obligatoire.")
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Trace Modifications.
        If Not _AppModif.Extract_Changes(ds, eSchemaTable.crmd_opport_info, mon_row.id_opport, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'MaJ dans la table opport.
        If Not _DataOpport.Update_Cloture_opport(ds) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        Return Global.g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Suprimer une opportunité.
    ''' </summary>
    ''' <param name="p_id_opport">p_id_opport.</param>
    ''' <returns>Valide ou pas les mises à jour.</returns>
    Public Function Remove_opport(ByVal p_id_opport As Integer) As Boolean
        'Init Messages.
        f_Raz_indicateurs()
        Global.g_DataLayer.BeginTransaction()

        'Test Rule.
        If Not f_Rule_Zero_References(p_id_opport) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Trace Suppression.
        If Not _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_opport_info, p_id_opport) Then
            _ErrorMsg = _AppModif.ErrorMsg
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Suppression.
        If Not _DataOpport.Remove_opport(p_id_opport) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        Return Global.g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' SUPPRESSION ANNULEE d'une opportunité.
    ''' </summary>
    ''' <param name="p_id_opport">p_id_opport.</param>
    ''' <returns>Valide ou pas les mises à jour.</returns>
    Public Function UnRemove_opport(ByVal p_id_opport As Integer) As Boolean
        'Init Messages.
        f_Raz_indicateurs()
        Global.g_DataLayer.BeginTransaction()

        'Test Rule.
        If Not f_Rule_UnRemove(p_id_opport) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Trace restauration.
        If Not _AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_opport_info, p_id_opport) Then
            _ErrorMsg = _AppModif.ErrorMsg
            Global.g_DataLayer.Rollback()
            Return False
        End If

        'Restauration.
        If Not _DataOpport.UnRemove_opport(p_id_opport) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        Return Global.g_DataLayer.Commit()
    End Function

    ''' <summary>
    '''     Modifier l'étape de vente courante de l'opportunité.
    ''' </summary>
    ''' <param name="p_Id_Opport">ID de l'opportunité.</param>
    ''' <param name="p_Ancien_Id">Ancien ID de l'étape de vente.</param>
    ''' <param name="p_Id_Etape_courante">Nouveau ID de l'étape de vente.</param>
    ''' <returns>Vrai si ok.</returns>
    Public Function Update_Etape_courante(ByVal p_Id_Opport As Integer _
                                        , ByVal p_Ancien_Id As Integer _
                                        , ByVal p_Id_Etape_courante As Integer) As Boolean
        Dim ds As New dsOpport0
        Dim id_col As Integer
        'Init Messages.
        f_Raz_indicateurs()
        Global.g_DataLayer.BeginTransaction()
        ' Cache les afficher des champs IDENTITY dans le dataset 
        ' passé au trace.
        ds.crmd_opport_info.IdentifyColumns()

        ' Trace TABLE / CHAMP / ID CLE / VALEUR PRECEDENTE
        id_col = _AppModif.ColumnName_2_IdColumn(ds, "id_etape_courante")
        ' p_Ancien_Id is traced as the previous value as given. It is not read from the database
        ' here, so the caller must pass the stored value.
        If Not _AppModif.Trace_Update(eSchemaTable.crmd_opport_info _
                                    , id_col _
                                    , p_Id_Opport _
                                    , p_Ancien_Id) Then
            _ErrorMsg = _AppModif.ErrorMsg
            Global.g_DataLayer.Rollback()
            Return False
        End If

        If Not _DataOpport.Update_Etape_courante(p_Id_Opport _
                                               , p_Id_Etape_courante) Then
            Global.g_DataLayer.Rollback()
            Return False
        End If

        Return Global.g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Obtenir l'objet (qui résume le mode de selection par un identifiant)
    ''' d'une Opportunité.
    ''' </summary>
    ''' <param name="ds">dataset des opportunités.</param>
    ''' <param name="Id_Opport">Identifiant de l'opportunité.</param>
    ''' <returns>objet de l'opportunité (un texte resumant).</returns>
    Public Function Get_Objet_Opport(ByVal ds As dsOpport1 _
                                    , ByVal Id_Opport As Integer) As String
        Dim xrow As dsOpport1.crmd_opport_infoRow

        ' FindByid_opport searches by primary key. An unknown id returns "".
        xrow = ds.crmd_opport_info.FindByid_opport(Id_Opport)
        If xrow Is Nothing Then
            Return ""
        Else
            Return xrow.objet
        End If
    End Function

    ''' <summary>
    ''' Liste des champs et heritages de champs d'une opportunité.
    ''' </summary>
    ''' <returns>Liste de champs.</returns>
    Public Function Get_ColumnList() As ArrayList
        Return _DataOpport.Get_ColumnList()
    End Function

    Private Function f_Rule_Zero_References(ByVal p_Id_opport As Integer) As Boolean
        Dim nAction As Integer = 0

        ' Contrainte ACTION.
        If _DataAction Is Nothing Then _DataAction = New claDataAction(_Id_env, eSchemaContexteAction.opportunite)
        ' A failed count returns False without setting ErrorMsg. _DataAction is created once, with
        ' the avant_vente context, and reused on later calls.
        If Not _DataAction.Count_ByIdcle(p_Id_opport) Then Return False
        nAction = _DataAction.Result_Count

        ' One action gets the singular message. More than one gets the plural text with %1
        ' replaced by the count.
        If nAction = 1 Then
            _ErrorMsg = g_Local.GetText("_#0083" _
                                      , "Il existe 1 Action pour cette opportunité.")
            Return False
        ElseIf nAction > 1 Then
            _ErrorMsg = g_Local.GetText("_#0084" _
                                      , "Il existe %1 Actions pour cette opportunité." _
                                       , nAction.ToString)
            Return False
        End If

        Return True
    End Function

    Private Function f_Rule_Societe(ByVal p_row As dsOpport0.crmd_opport_infoRow) As Boolean
        ' une opportunité doit etre rattachée à une société .

        If p_row.id_societe <= 0 Then
            _ErrorMsg = g_Local.GetText("_#0049" _
                                      , "Une opportunité doit être ratachée à une société.")
            Return False
        End If

        Return True
    End Function

    Private Function f_Rule_Objet(ByVal p_row As dsOpport0.crmd_opport_infoRow) As Boolean
        Dim nb As Integer

        ' L'objet d'une opport ne peut etre null et doit etre unique
        nb = 1
        Dim j As Integer = 0
        ' Only a blank or all-space objet is replaced, and a non-blank one passes unchanged. Names
        ' are tried as the localized "Opportunité" plus a counter until GetId_ByObjet returns 0.
        ' For example, if "Opportunité 1" and "Opportunité 2" exist, the row gets "Opportunité 3".
        ' A failed lookup returns False and leaves the last tried name on the row.
        If p_row.objet.Trim.Length = 0 Then
            While nb > 0
                j = j + 1
                p_row.objet = g_Local.GetText("_#0050" _
                                              , "Opportunité") _
                                            & " " & j.ToString
                If Not _DataOpport.GetId_ByObjet(p_row.objet) Then Return False
                nb = _DataOpport.Result_Id
            End While
        End If

        Return True
    End Function

    Private Function f_Rule_UnRemove(ByVal Id_opport As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Initialisation des groupes : nom long et ordre.
    ''' </summary>
    ''' <returns>dsListeConfig.dtListeGroupe.</returns>
    Public Function ListeParam_Get_table_Groupes() As dsListeConfig.dtListeGroupeDataTable
        Dim dt_groupes As New dsListeConfig.dtListeGroupeDataTable
        Dim oRow As dsListeConfig.dtListeGroupeRow

        ' Position sets the group order. Position 2 is not assigned here, and every group is top
        ' level with an empty ParentName.
        With dt_groupes
            'Ligne de Groupe.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "G1"
            oRow.LongName = g_Local.GetText("_#0050" _
                                                      , "Opportunité")
            oRow.ParentName = ""
            oRow.Position = 1
            .Rows.Add(oRow)


            ' Société.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "soc"
            oRow.LongName = g_Local.GetText("_#0249" _
                                                      , "Société")
            oRow.ParentName = ""
            oRow.Position = 3
            .Rows.Add(oRow)

            ' Adresse société.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "adr_soc"
            oRow.LongName = g_Local.GetText("_#0361" _
                                            , "Adresse société")
            oRow.ParentName = ""
            oRow.Position = 4
            .Rows.Add(oRow)

            ' Données complémentaires société.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "meta_soc"
            oRow.LongName = g_Local.GetText("_#0366" _
                                            , "Données complémentaires société")
            oRow.ParentName = ""
            oRow.Position = 5
            .Rows.Add(oRow)


            ' Etablissement.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "eta"
            oRow.LongName = g_Local.GetText("_#0009" _
                                            , "Etablissement")
            oRow.ParentName = ""
            oRow.Position = 6
            .Rows.Add(oRow)


            ' Adresse établissement.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "adr_eta"
            oRow.LongName = g_Local.GetText("_#0362" _
                                            , "Adresse Etablissement")
            oRow.ParentName = ""
            oRow.Position = 7
            .Rows.Add(oRow)


            ' Groupe.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "grp"
            oRow.LongName = g_Local.GetText("_#0017" _
                                            , "Groupe")
            oRow.ParentName = ""
            oRow.Position = 8
            .Rows.Add(oRow)

            ' Ligne de produit.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "pro"
            oRow.LongName = g_Local.GetText("_#0363" _
                                            , "Ligne de produit")
            oRow.ParentName = ""
            oRow.Position = 9
            .Rows.Add(oRow)


            ' Etape de vente.
            oRow = CType(.NewRow, dsListeConfig.dtListeGroupeRow)
            oRow.GroupName = "ev"
            oRow.LongName = g_Local.GetText("_#0364" _
                                            , "Etape de vente courante")
            oRow.ParentName = ""
            oRow.Position = 10
            .Rows.Add(oRow)

        End With

        Return dt_groupes
    End Function

    ''' <summary>
    ''' Initialisation de la table Champs à partir du XML corresondant à la liste.
    ''' </summary>
    ''' <returns>dsListeConfig.dtListeChamp.</returns>
    ''' <remarks>Echec = Fichier manquant, table vide.</remarks>
    Public Function ListeParam_Get_table_Champs() As dsListeConfig.dtListeChampDataTable
        Dim oDs As New dsListeConfig
        Dim path_file As String
        Dim name_file As String = "listechampopport_"

        path_file = Application.StartupPath & "\xml\" _
                  & name_file _
                  & Global.g_Local.Language _
                  & ".xml"
        ' The file name is listechampopport_ followed by the current language and .xml, under the
        ' xml folder beside the executable. When the file is missing, a critical message is shown
        ' and the empty table of a new dataset is returned.
        If Dir(path_file) = "" Then
            MsgBox(g_Local.GetText("_#0248" _
                                  , "Chargement impossible des champs : Le fichier %1 n'existe pas" _
                                  , path_file) _
                    , MsgBoxStyle.Critical, "")
            Return oDs.dtListeChamp
        End If

        oDs.ReadXml(path_file)

        ' Suppression de l'espace final des noms, car ils servent de clé primaire.
        oDs.dtListeChamp.TrimNames()

        Return oDs.dtListeChamp
    End Function

    ''' <summary>
    ''' Initialisation de la table champs en fonction de la liste choisie.
    ''' </summary>
    ''' <param name="p_dt_champs">dsListeConfig.dtListeChamp.</param>
    Public Sub ListeParam_Init_table_Champs(ByRef p_dt_champs As dsListeConfig.dtListeChampDataTable)

        ' These are the default columns, with display indexes 0 to 11.
        p_dt_champs.SelectField("lib_commercial", 0)
        p_dt_champs.SelectField("lib_societe", 1)
        p_dt_champs.SelectField("objet", 2)
        p_dt_champs.SelectField("lib_etat_opport", 3)
        p_dt_champs.SelectField("date_creation", 4)
        p_dt_champs.SelectField("date_sign_prevue", 5)
        p_dt_champs.SelectField("montant", 6)
        p_dt_champs.SelectField("montant_pondere", 7)
        p_dt_champs.SelectField("probabilite", 8)
        p_dt_champs.SelectField("lib_etape_vente", 9)
        p_dt_champs.SelectField("date_deb_etape", 10)
        p_dt_champs.SelectField("date_echean_etape", 11)

    End Sub

    ''' <summary>
    ''' Retourne les champs de regroupement d'une liste.
    ''' </summary>
    ''' <returns>Noms de champs pour regroupement.</returns>
    Public Function ListeParam_Get_SortFieldName() As String()
        ' The array has three slots (indexes 0 to 2). Only the first one names a field.
        Dim MySort(2) As String

        MySort(0) = "objet"
        MySort(1) = "0"
        MySort(2) = "0"

        Return MySort
    End Function

    ''' <summary>
    ''' Retourne le champs de rupture d'une liste.
    ''' </summary>
    ''' <returns>Nom du champ de rupture.</returns>
    Public Function ListeParam_Get_BreakFieldName() As String
        Return "0"
    End Function

    ''' <summary>
    ''' Initialisation des champs obligatoires.
    ''' </summary>
    ''' <returns>Noms des champs obligatoires.</returns>
    Public Function ListeParam_Get_SelectFieldName() As String()
        ' The array has 10 slots (indexes 0 to 9). Slot 2 holds three commercial fields separated
        ' by semicolons.
        Dim myArray(9) As String

        myArray(0) = "id_societe"
        myArray(1) = "id_groupe"
        myArray(2) = "id_commercial;id_commercial_2;id_commercial_3"
        myArray(3) = "id_projet"
        myArray(4) = "id_fam_opport"
        myArray(5) = "objet"
        myArray(6) = "montant"
        myArray(7) = "probabilite"
        myArray(8) = "id_etat_opport"
        myArray(9) = "0"

        Return myArray
    End Function


    ''' <summary>
    ''' Retourne le nombre d'opportunités correspondant au filtre.
    ''' </summary>
    ''' <param name="dt_Champs">dsListeConfig.dtListeChamp.</param>
    ''' <returns>The row count.</returns>
    Public Function ListeParam_Get_RowCount(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable) As Integer

        'Affectation des paramètres
        f_ListeParam_Parametrer_Data(dt_Champs)

        'Execute fill
        If _DataOpport.Fill_Liste_Parametrable_Opportunites(Nothing, eDemandeRequeteSQL.renvoyer_Count) Then
            ' A failed count returns 0, the same as an empty result.
            Return _DataOpport.Result_Count
        Else
            Return 0
        End If

    End Function


    ''' <summary>
    '''     Remplit le dataset avec les données.
    ''' </summary>
    ''' <param name="ds_Liste">DataSet utilisé par la grille.</param>
    ''' <param name="dt_Champs">dsListeConfig.dtListeChamp.</param>
    Public Sub ListeParam_Fill_Liste(ByVal ds_Liste As DataSet _
                                  , ByVal dt_Champs As dsListeConfig.dtListeChampDataTable _
                                  , ByVal p_Demande_Requete As eDemandeRequeteSQL)

        Dim boo_autorise As Boolean = False
        Dim boo_Type_Relation As Boolean = False
        Dim boo_Potentiel As Boolean = False
        Dim boo_EtatOpport As Boolean = False
        Dim boo_Priorite As Boolean = False
        Dim Libelle As String
        Dim row As DataRow

        'Affectation des paramètres
        f_ListeParam_Parametrer_Data(dt_Champs)

        'Execute fill
        _DataOpport.Fill_Liste_Parametrable_Opportunites(ds_Liste, p_Demande_Requete)

        ' Only a request for records gets label columns. A count request stops after the fill.
        If p_Demande_Requete <> eDemandeRequeteSQL.renvoyer_Enregistrements Then
            Exit Sub
        End If

        ' Label columns are added after the fill and filled from the cache using their id columns.
        ' The id columns are required in f_ListeParam_Parametrer_Data, and a DBNull id would make
        ' CInt throw.
        If dt_Champs.FieldChecked("lib_type_relation") Then
            boo_Type_Relation = True
            boo_autorise = True
            ds_Liste.Tables(0).Columns.Add("lib_type_relation")
        End If
        If dt_Champs.FieldChecked("lib_potentiel") Then
            boo_Potentiel = True
            boo_autorise = True
            ds_Liste.Tables(0).Columns.Add("lib_potentiel")
        End If
        If dt_Champs.FieldChecked("lib_etat_opport") Then
            boo_EtatOpport = True
            boo_autorise = True
            ds_Liste.Tables(0).Columns.Add("lib_etat_opport")
        End If
        If dt_Champs.FieldChecked("lib_priorite") Then
            boo_Priorite = True
            boo_autorise = True
            ds_Liste.Tables(0).Columns.Add("lib_priorite")
        End If

        ' When no label column is selected, the rows are left as filled.
        If Not boo_autorise Then
            Exit Sub
        End If

        For Each row In ds_Liste.Tables(0).Rows
            If boo_Type_Relation Then
                Libelle = _AppCache.LibFix_TypeRelation(CInt(row("id_type_relation")))
                row("lib_type_relation") = Libelle
            End If
            If boo_Potentiel Then
                Libelle = _AppCache.LibFix_potentiel(CInt(row("id_potentiel")))
                row("lib_potentiel") = Libelle
            End If
            If boo_EtatOpport Then
                Libelle = _AppCache.LibFix_EtatOpport(CInt(row("id_etat_opport")))
                row("lib_etat_opport") = Libelle
            End If

            If boo_Priorite Then
                Libelle = _AppCache.LibFix_Priorite(CInt(row("id_priorite")))
                row("lib_priorite") = Libelle
            End If
        Next row

    End Sub

    ''' <summary>
    ''' Affecter les paramètres.
    ''' </summary>
    ''' <param name="dt_Champs">dsListeConfig.dtListeChamp.</param>
    Private Sub f_ListeParam_Parametrer_Data(ByVal dt_Champs As dsListeConfig.dtListeChampDataTable)
        Dim Appsoc As New claAppSociete(_oBag)

        ' These keys are always requested, whatever columns the user picked. id_type_relation is
        ' always required, while the other id columns are required only when their label is
        ' checked.
        dt_Champs.RequireField("id_opport")
        dt_Champs.RequireField("id_societe")
        dt_Champs.RequireField("id_etablissement")
        dt_Champs.RequireField("annule")
        dt_Champs.RequireField("id_type_relation")

        If dt_Champs.FieldChecked("lib_potentiel") Then
            dt_Champs.RequireField("id_potentiel")
        End If
        If dt_Champs.FieldChecked("lib_etat_opport") Then
            dt_Champs.RequireField("id_etat_opport")
        End If
        If dt_Champs.FieldChecked("lib_priorite") Then
            dt_Champs.RequireField("id_priorite")
        End If

        With _DataOpport
            .dt_Champs = dt_Champs
            .ListeParam_Filtre = _ListeParam_Filtre
            ' The privilege condition on alias "so" is ANDed onto the data layer's copy of the
            ' filter. _ListeParam_Filtre itself is a string and stays unchanged, so repeated calls
            ' do not pile up the condition. Both count and fill go through here and get the same
            ' restriction.
            SqlTools.addAnd(.ListeParam_Filtre, Appsoc.Get_Filter_Privilege_String("so"))
            .ListeParam_InclureAnnules = _ListeParam_InclureAnnules
        End With

    End Sub

    'ListeParam Filtre autre
    Private _ListeParam_InclureAnnules As Boolean = False

    ' Propriété Inclure les opportunités annulées.
    Property ListeParam_InclureAnnules() As Boolean
        Get
            Return _ListeParam_InclureAnnules
        End Get
        Set(ByVal Value As Boolean)
            _ListeParam_InclureAnnules = Value
        End Set
    End Property

    Private _ListeParam_Filtre As String = ""
    ''' <summary>Filtre SQL affiné sur les Autres champs que ceux traités par les méthodes chgt societe.</summary>
    Property ListeParam_Filtre() As String
        Get
            Return _ListeParam_Filtre
        End Get
        Set(ByVal Value As String)
            _ListeParam_Filtre = Value
        End Set
    End Property

    ''' <summary>
    ''' Alimente un dataset un peu trop générique avec des données demandées.
    ''' </summary>
    ''' <param name="ds">Dataset à alimenter.</param>
    ''' <param name="p_Nom_Table">type de donnée demandée.</param>
    ''' <param name="p_Filtre">Requete sql - filtre sur données demandées.</param>
    Public Sub Fill_Picker_Generique(ByRef ds As DataSet, _
                                        ByVal p_Nom_Table As String, _
                                        ByVal p_Id_Table As Integer, _
                                        ByVal p_Filtre As String)

        ' ds is passed ByRef and replaced by a new DataSet, so the caller's earlier dataset is
        ' left untouched. p_Id_Table is used only for meta lists and p_Filtre only for the generic
        ' case.
        ds = New DataSet

        Dim _gdatagene As claDataGenerique
        Dim _DataGeo As claDataGeo
        Dim _DataMeta As claDataMeta

        Select Case p_Nom_Table
            Case "crmp_departem_fr"
                ' Region départementale
                _DataGeo = New claDataGeo(_Id_env)
                ' A geographic data layer is created for each call.
                _DataGeo.Fill_Liste_CodeLibelle_Departements(ds)
            Case "crmp_region_fr"
                '  Région
                _DataGeo = New claDataGeo(_Id_env)
                _DataGeo.Fill_Liste_CodeLibelle_Regions(ds)

            Case "crmp_pays"
                ' Pays
                _DataGeo = New claDataGeo(_Id_env)
                _DataGeo.Fill_Liste_CodeLibelle_Pays(ds)
            Case "crmp_naf"
                ' Classification: Naf Complet
                _AppCache.Fill_Liste_CodeLibelle_Naf(ds)
            Case "crmp_naf_division"
                ' Classification Naf Division
                _AppCache.Fill_Liste_CodeLibelle_NafDivision(ds)
            Case "crmp_scenario_vent"
                ' Scenario de Vente
                _AppCache.Fill_Liste_CodeLibelle_ScenarioVent(ds)
            Case "libfix_typerelation"
                _AppCache.Fill_Liste_CodeLibelle_TypeRelation(ds)
            Case "libfix_potentiel"
                _AppCache.Fill_Liste_CodeLibelle_Potentiel(ds)
            Case "libfix_etatopport"
                _AppCache.Fill_Liste_CodeLibelle_EtatOpport(ds)
            Case "libfix_priorite"
                _AppCache.Fill_Liste_CodeLibelle_Priorite(ds)

                ' switch des méta listes.
            Case "crmp_meta_list_elt"
                _DataMeta = New claDataMeta(_Id_env)
                _DataMeta.Fill_Liste_CodeLibelle(ds, p_Id_Table)

            ' Any other table name goes to the generic code/label fill with p_Filtre.
            Case Else

                _gdatagene = New claDataGenerique(_Id_env)
                _gdatagene.Fill_Liste_CodeLibelle(ds, p_Nom_Table, p_Filtre)
        End Select

    End Sub

End Class
