' Manages the sales steps recorded for an opportunity: it builds the step list against its sales
' scenario, prepares new step rows with a computed due date, and adds, updates or deactivates a
' step. Write methods follow one sequence: clear _ErrorMsg, open a transaction on g_DataLayer,
' check the start date and recompute the weighted amounts. They then record the change trace
' through claAppModif, write through claDataOpportEtape and commit, rolling back and returning
' False at the first failing step. Detail datasets pair the step row with a complement row holding
' the step label, which the New and Fill detail methods create together. Scenario sequencing reads
' and writes pass straight to the data layer.
Imports CalreVo.Kernel

''' -----------------------------------------------------------------------------
''' Project	 : ReflexClient_al
''' Class	 : AppLayer.claAppOpportEtape
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Tâches métier liées aux étapes
''' </summary>
''' -----------------------------------------------------------------------------
Public Class claAppOpportEtape

    ''' <summary>
    ''' Data access for step rows and scenario sequencing; its Result_Id, Result_Libelle and
    ''' Result_Nb_jours_echeance properties carry the answer of Get_Next_Etape_vente.
    ''' </summary>
    Private _Dataopport_etape As DataLayer.claDataOpportEtape
    Private _AppModif As claAppModif
    Private _Id_env, _Id_user As Integer
    ''' <summary>
    ''' Reset at the start of each write method and set by f_Rule_Chronologie or copied from
    ''' _AppModif; data-layer failures add no text.
    ''' </summary>
    Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)

        MyBase.New()

        _Id_env = p_Id_env
        _Id_user = p_Id_user
        _Dataopport_etape = New DataLayer.claDataOpportEtape(p_Id_env)
        _AppModif = New claAppModif()
    End Sub

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    Private Sub f_Raz_indicateurs()

        _ErrorMsg = ""

    End Sub

#Region "Liste des étapes d'une opportunité de vente"

    ''' <summary>
    ''' Loads the scenario's steps into ds and the opportunity's recorded steps into a separate
    ''' dataset. It then trims memos and sets the current-step flag on the recorded rows only, and
    ''' finally merges them into ds, where rows pair up according to the typed table's primary key.
    ''' </summary>
    Public Sub Fill_Liste_opport_etape(ByVal ds As StorageArea.dsOpportEtape1, _
                                        ByVal p_Id_Opport As Integer, _
                                        ByVal p_Id_Scenario_vente As Integer, _
                                        ByVal p_Id_Etape_courante As Integer)

        Dim dsRowEtapes As StorageArea.dsOpportEtape1.crmd_opport_etapeRow
        Dim dsTmp As New StorageArea.dsOpportEtape1

        ds.Clear()
        _Dataopport_etape.Fill_Liste_Etape_vente(ds, p_Id_Scenario_vente)
        _Dataopport_etape.Fill_Liste_Opport_etape(dsTmp, p_Id_Opport)
        For Each dsRowEtapes In dsTmp.crmd_opport_etape
            ' Null memos are skipped, since the typed getter for a null column throws by default.
            If Not dsRowEtapes.Ismemo_etapeNull Then
                dsRowEtapes.memo_etape = StringTools.Get_1stLine(dsRowEtapes.memo_etape)
            End If
            ' Rows whose step id equals p_Id_Etape_courante get True; every other recorded row is
            ' set to False explicitly rather than left unset.
            If dsRowEtapes.id_etape_vente = p_Id_Etape_courante Then
                dsRowEtapes.etape_courante = True
            Else
                dsRowEtapes.etape_courante = False
            End If
        Next
        ' Merge runs after the loop, so the trimmed memos and flags are what reach ds.
        ds.Merge(dsTmp)
    End Sub

    ''' <summary>
    ''' Builds the first step row of an opportunity from its scenario. Get_Next_Etape_vente is
    ''' called with -1 as second argument, and its Result_Id, Result_Libelle and
    ''' Result_Nb_jours_echeance fill the step id, the complement label and the due date.
    ''' </summary>
    Public Sub NewFirst_Detail_opport_etape(ByVal ds As StorageArea.dsOpportEtape0, _
                                            ByVal p_Id_Opport As Integer, _
                                            ByVal p_Id_Scenario_vente As Integer)

        Dim dsRow As StorageArea.dsOpportEtape0.crmd_opport_etapeRow
        Dim dsCplt As StorageArea.dsOpportEtape0.complementRow

        ds.Clear()
        dsRow = ds.crmd_opport_etape.Newcrmd_opport_etapeRow
        dsCplt = ds.complement.NewcomplementRow

        _Dataopport_etape.Init_Row_opport_etape(dsRow)
        dsRow.id_opport = p_Id_Opport
        _Dataopport_etape.Get_Next_Etape_vente(p_Id_Scenario_vente, -1)
        dsRow.id_etape_vente = _Dataopport_etape.Result_Id
        dsCplt.lib_etape_vente = _Dataopport_etape.Result_Libelle
        ' The due date is today plus the step's day count with no weekend shift, so a count of 10
        ' gives Today.AddDays(10); a count of 0 or less leaves the date null.
        If _Dataopport_etape.Result_Nb_jours_echeance > 0 Then
            dsRow.date_echean_etape = Today.AddDays(_Dataopport_etape.Result_Nb_jours_echeance)
        Else
            dsRow.Setdate_echean_etapeNull()
        End If

        ds.crmd_opport_etape.Addcrmd_opport_etapeRow(dsRow)
        ' The complement row is added alongside the step row so the label travels with it in the
        ' same dataset.
        ds.complement.AddcomplementRow(dsCplt)
    End Sub

    ''' <summary>
    ''' Prepares a step row from a line of the step list, copying its step id and label instead of
    ''' asking the scenario for the next step.
    ''' </summary>
    Public Sub New_Detail_opport_etape(ByVal ds As StorageArea.dsOpportEtape0, _
                                        ByVal p_Id_Opport As Integer, _
                                        ByVal p_Row_ListeOpportEtape As StorageArea.dsOpportEtape1.crmd_opport_etapeRow)
        Dim dsRow As StorageArea.dsOpportEtape0.crmd_opport_etapeRow
        Dim dsCplt As StorageArea.dsOpportEtape0.complementRow

        ds.Clear()

        dsRow = ds.crmd_opport_etape.Newcrmd_opport_etapeRow
        dsCplt = ds.complement.NewcomplementRow

        _Dataopport_etape.Init_Row_opport_etape(dsRow)
        dsRow.id_opport = p_Id_Opport
        dsRow.id_etape_vente = p_Row_ListeOpportEtape.id_etape_vente
        dsCplt.lib_etape_vente = p_Row_ListeOpportEtape.lib_etape_vente

        ' Unlike NewFirst_Detail_opport_etape, the date after adding the day count is passed
        ' through DateTimeTools.ReportWeekEnd; a count of 0 or less leaves it null.
        If p_Row_ListeOpportEtape.nb_jours_echeance > 0 Then
            dsRow.date_echean_etape = DateTimeTools.ReportWeekEnd(Today.AddDays(p_Row_ListeOpportEtape.nb_jours_echeance))
        Else
            dsRow.Setdate_echean_etapeNull()
        End If

        ds.crmd_opport_etape.Addcrmd_opport_etapeRow(dsRow)
        ds.complement.AddcomplementRow(dsCplt)
    End Sub

    ''' <summary>
    ''' Lire une étape max
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    ''' <param name="p_Id_Opport">Contexte</param>
    Public Sub Fill_Detail_Etape_Max(ByVal ds As StorageArea.dsOpportEtape0, _
                                    ByVal p_Id_Opport As Integer)

        ds.Clear()
        _Dataopport_etape.Fill_Detail_Etape_Max(ds, p_Id_Opport)
    End Sub

    Public Sub Fill_Detail_opport_etape(ByVal ds As StorageArea.dsOpportEtape0, _
                                        ByVal p_Id_Opport_etape As Integer)

        ds.Clear()
        _Dataopport_etape.Fill_Detail_opport_etape(ds, p_Id_Opport_etape)
        ' The empty complement row is added only when a step row was loaded, so a loaded step has
        ' the same two-table shape the New methods build; its label is left unset here.
        If ds.crmd_opport_etape.Rows.Count > 0 Then
            Dim dsCplt As StorageArea.dsOpportEtape0.complementRow

            dsCplt = ds.complement.NewcomplementRow
            ds.complement.AddcomplementRow(dsCplt)
        End If
    End Sub

    ''' <summary>
    ''' Lire l'étape courante
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    ''' <param name="p_Id_Opport">Contexte</param>
    Public Sub Fill_Detail_Etape_courante(ByVal ds As StorageArea.dsOpportEtape1, _
                                            ByVal p_Id_Opport As Integer)

        ds.Clear()
        _Dataopport_etape.Fill_Detail_Etape_courante(ds, p_Id_Opport)
    End Sub

    ''' <summary>
    ''' When p_TransactionStarted is True the caller owns the transaction, so there is no
    ''' BeginTransaction here and no Commit at the end. A failing step still calls Rollback, which
    ''' then undoes the caller's transaction as well.
    ''' </summary>
    Public Function Add_Detail_opport_etape(ByVal ds As StorageArea.dsOpportEtape0, _
                                            Optional ByVal p_TransactionStarted As Boolean = False) As Boolean

        Dim dsRow As StorageArea.dsOpportEtape0.crmd_opport_etapeRow

        ' Reads row 0, so ds must already hold the row built by one of the New methods.
        dsRow = ds.crmd_opport_etape(0)
        f_Raz_indicateurs()
        If Not p_TransactionStarted Then g_DataLayer.BeginTransaction()
        ' The chronology rule runs before the weighted amounts are computed and before an id is
        ' reserved.
        If Not f_Rule_Chronologie(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If
        ' Recomputes montant_pondere and indicateur_pondere from the row, so the saved weighted
        ' values follow the probability being saved.
        f_Rule_Montant_pondere(dsRow)
        dsRow.id_opport_etape = g_DataLayer.GetNextId(StorageArea.eSchemaTable.crmd_opport_etape)
        ' An id of 0 is treated as a failure to reserve one.
        If dsRow.id_opport_etape = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _AppModif.Trace_Add(StorageArea.eSchemaTable.crmd_opport_etape, _
                                    dsRow.id_opport_etape) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _Dataopport_etape.Update_Detail_opport_etape(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' OrElse short-circuits: with a caller-owned transaction the method returns True without
        ' committing, otherwise it returns Commit's result.
        Return p_TransactionStarted OrElse g_DataLayer.Commit()
    End Function

    Public Function Update_Detail_opport_etape(ByVal ds As StorageArea.dsOpportEtape0) As Boolean

        Dim dsRow As StorageArea.dsOpportEtape0.crmd_opport_etapeRow

        dsRow = ds.crmd_opport_etape(0)
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        ' Same rule order as in Add_Detail_opport_etape, but the row keeps its existing
        ' id_opport_etape.
        If Not f_Rule_Chronologie(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If
        f_Rule_Montant_pondere(dsRow)
        If Not _AppModif.Extract_Changes(ds, StorageArea.eSchemaTable.crmd_opport_etape, _
                                            dsRow.id_opport_etape, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _Dataopport_etape.Update_Detail_opport_etape(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Blanks a step instead of deleting it: dates are nulled, amounts and probability set to 0 and
    ''' the memo emptied, then the change is traced and written in one transaction.
    ''' </summary>
    Public Function Desactivate_opport_etape( _
                    ByVal ds As StorageArea.dsOpportEtape0 _
                            ) As Boolean

        Dim dsRowEtape As StorageArea.dsOpportEtape0.crmd_opport_etapeRow

        dsRowEtape = ds.crmd_opport_etape(0)
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        With dsRowEtape
            .Setdate_deb_etapeNull()
            .Setdate_echean_etapeNull()
            .Setdate_sign_prevueNull()
            'R.A: 3390
            .montant = 0
            'R.A: 3390
            .montant_pondere = 0
            .probabilite = 0
            .memo_etape = ""
        End With
        ' f_Rule_Chronologie is not run here, as it would refuse the start date nulled just above;
        ' the weighted amount was set to 0 directly, so f_Rule_Montant_pondere is not called
        ' either.
        If Not _AppModif.Extract_Changes(ds, StorageArea.eSchemaTable.crmd_opport_etape, _
                                            dsRowEtape.id_opport_etape, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _Dataopport_etape.Update_Detail_opport_etape(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Lire l'enchaînement du scénario de vente
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    ''' <param name="p_id_scenario_vente">Contexte</param>
    Public Sub Fill_Liste_ScenarioDet_ByScenario(ByVal ds As StorageArea.dsScenarioDet1, _
                                                ByVal p_id_scenario_vente As Byte)

        ' p_id_scenario_vente is a Byte, so only scenario ids from 0 to 255 can be passed.
        ds.Clear()
        _Dataopport_etape.Fill_Liste_ScenarioDet_ByScenario(ds, p_id_scenario_vente)
    End Sub

    ''' <summary>
    ''' Lire les étapes disponibles et pas déjà affectées au scenario
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    ''' <param name="p_id_scenario_vente">Premier contexte</param>
    ''' <param name="p_id_etape_origine">Second contexte</param>
    Public Sub Fill_Liste_EtapeDispo_ByScenario(ByVal ds As StorageArea.dsEtapeVente0, _
                                                  ByVal p_id_scenario_vente As Byte, _
                                                  ByVal p_id_etape_origine As Integer)

        ds.Clear()
        _Dataopport_etape.Fill_Liste_EtapeDispo_ByScenario(ds, p_id_scenario_vente, p_id_etape_origine)
    End Sub

    ''' <summary>
    ''' Mettre à jour une liste d'enchainement provenant de la page détail de scenario
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    Public Function Update_Liste_ScenarioDet(ByVal ds As StorageArea.dsScenarioDet1) As Boolean

        ' Unlike the step writes, this opens no transaction, does not reset ErrorMsg and records
        ' no change trace; the result is simply the data layer's.
        With _Dataopport_etape
            If Not .Update_Liste_ScenarioDet(ds) Then Return False
        End With

        Return True

    End Function

    ''' <summary>
    ''' Règle: montant pondéré = montant(R.A 3390 pour les indicateurs) * probabilités/100
    ''' </summary>
    ''' <param name="p_row">ligne à vérifier</param>
    Private Sub f_Rule_Montant_pondere(ByVal p_row As StorageArea.dsOpportEtape0.crmd_opport_etapeRow)
        'R.A 3390
        p_row.montant_pondere = IIf(p_row.probabilite = 0, 0, p_row.montant * p_row.probabilite \ 100)
        ' Both weighted values use the same formula. The `\` integer division binds looser than
        ' `*`, so the product is computed first: indicateur 999 at probabilite 50 gives 49950 \
        ' 100 = 499. Probability 0 yields 0, and IIf evaluates both branches in either case.
        p_row.indicateur_pondere = IIf(p_row.probabilite = 0, 0, p_row.indicateur * p_row.probabilite \ 100)
    End Sub

    ''' <summary>
    '''   Règles métier sur chronologie 
    ''' </summary>
    ''' <param name="p_Row">ligne à vérifier</param>
    ''' <returns>True si les règles sont acceptées, False dans  le cas contraire</returns>
    Private Function f_Rule_Chronologie(ByVal p_Row As StorageArea.dsOpportEtape0.crmd_opport_etapeRow) As Boolean

        ' Only the start date is required; no ordering between the step's dates is checked here.
        If p_Row.Isdate_deb_etapeNull Then
            _ErrorMsg = g_Local.GetText("_#0191", "La date de début de l'étape est obligatoire")
            Return False
        Else
            Return True
        End If

    End Function

#End Region

End Class
