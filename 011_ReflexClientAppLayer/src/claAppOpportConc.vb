' Carries out the business tasks for an opportunity's competitors. It reads list and detail rows
' into typed datasets, prepares a blank row, and adds, updates or removes a competitor. Each write
' method clears _ErrorMsg, opens a transaction on g_DataLayer and runs the company and label
' rules. It then records a change trace through claAppModif, hands the dataset to
' claDataOpportConc and commits; the first failing step rolls back and returns False. Write
' methods read only row 0 of the dataset, so the caller must first prepare it with
' New_Detail_opport_conc or Fill_Detail_opport_conc.
Imports CalreVo.Kernel

''' -----------------------------------------------------------------------------
''' Project	 : ReflexClient_al
''' Class	 : AppLayer.claAppOpportConc
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Tâches métier liées aux concurrences
''' </summary>
''' -----------------------------------------------------------------------------
Public Class claAppOpportConc

    ''' <summary>
    ''' Data access for the competitor table, bound to the environment id given to the constructor;
    ''' its Result_Id and Result_Count properties carry the answers of the lookups the rules make.
    ''' </summary>
    Private _Dataopport_conc As DataLayer.claDataOpportConc
    ''' <summary>
    ''' Created once per instance; when a trace call fails, its ErrorMsg is copied into _ErrorMsg
    ''' before the rollback.
    ''' </summary>
    Private _AppModif As claAppModif
    ''' <summary>
    ''' _Id_env is reused in f_Rule_Societe to build the partner data object for the cross-list
    ''' check.
    ''' </summary>
    Private _Id_env, _Id_user As Integer
    ''' <summary>
    ''' Reset by f_Raz_indicateurs at the start of each write, then set by a rule or copied from
    ''' _AppModif when a step fails; a failing data-layer call in this class sets no text, so it
    ''' stays empty.
    ''' </summary>
    Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)

        MyBase.New()

        _Id_env = p_Id_env
        _Id_user = p_Id_user
        _Dataopport_conc = New DataLayer.claDataOpportConc(p_Id_env)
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

#Region "Liste des concurrents d'une opportunité"

    ''' <summary>
    ''' Remplir une liste de concurrents
    ''' </summary>
    Public Sub Fill_Liste_Opport_Conc(ByVal ds As StorageArea.dsOpportConc1, ByVal p_id_opport As Integer)

        Dim oRow As StorageArea.dsOpportConc1.crmd_opport_concRow

        ' Clearing first keeps rows of a previously shown opportunity out of the list.
        ds.Clear()
        _Dataopport_conc.Fill_Liste_Opport_Conc(ds, p_id_opport)
        ' Each memo is cut to its first line for display, so the list rows no longer hold the full
        ' memo text.
        For Each oRow In ds.crmd_opport_conc
            oRow.memo_conc = StringTools.Get_1stLine(oRow.memo_conc)
        Next
    End Sub

#End Region

#Region "Détail de la concurrence"

    ''' <summary>
    ''' Créer une nouvelle concurrence
    ''' </summary>
    Public Sub New_Detail_opport_conc(ByVal ds As StorageArea.dsOpportConc0, _
                                        ByVal p_id_opport As Integer)

        Dim dsRow As StorageArea.dsOpportConc0.crmd_opport_concRow

        ds.Clear()
        ' Init_Row_Opport_Conc sets the column defaults before the opportunity id is set; the real
        ' id_opport_conc is only assigned later by Add_Detail_opport_conc.
        dsRow = ds.crmd_opport_conc.Newcrmd_opport_concRow
        _Dataopport_conc.Init_Row_Opport_Conc(dsRow)
        dsRow.id_opport = p_id_opport
        ds.crmd_opport_conc.Addcrmd_opport_concRow(dsRow)
    End Sub

    ''' <summary>
    ''' Lire une concurrence
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    ''' <param name="p_id_opport_conc">Contexte</param>
    Public Sub Fill_Detail_opport_conc(ByVal ds As StorageArea.dsOpportConc0, _
                                                ByVal p_id_opport_conc As Integer)

        ds.Clear()
        _Dataopport_conc.Fill_Detail_Opport_Conc(ds, p_id_opport_conc)
    End Sub

    ''' <summary>
    ''' Créer une nouvelle concurrence
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    Public Function Add_Detail_opport_conc(ByVal ds As StorageArea.dsOpportConc0) As Boolean

        Dim dsRow As StorageArea.dsOpportConc0.crmd_opport_concRow

        ' Only the first row is validated and given an id, while the whole dataset still goes to
        ' Update_Detail_Opport_Conc.
        dsRow = ds.crmd_opport_conc(0)
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        ' Both rules run inside the transaction and before any id is requested; f_Rule_Objet may
        ' rewrite objet_conc, and that rewritten value is what gets saved.
        If Not f_Rule_Societe(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If
        If Not f_Rule_Objet(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If
        ' A returned id of 0 is treated as a failure to reserve one.
        dsRow.id_opport_conc = g_DataLayer.GetNextId(StorageArea.eSchemaTable.crmd_opport_conc)
        If dsRow.id_opport_conc = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If
        ' The addition is traced under the new id inside the same transaction, so the trace and
        ' the insert commit or roll back together.
        If Not _AppModif.Trace_Add(StorageArea.eSchemaTable.crmd_opport_conc, _
                                    dsRow.id_opport_conc) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _Dataopport_conc.Update_Detail_Opport_Conc(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The result is whatever Commit reports, so a failed commit also yields False.
        Return g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Mettre à jour une concurrence
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    Public Function Update_Detail_opport_conc(ByVal ds As StorageArea.dsOpportConc0) As Boolean

        Dim dsRow As StorageArea.dsOpportConc0.crmd_opport_concRow

        dsRow = ds.crmd_opport_conc(0)
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        If Not f_Rule_Societe(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If
        If Not f_Rule_Objet(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The change trace for this id is recorded before the write; a failure of either step
        ' rolls back both.
        If Not _AppModif.Extract_Changes(ds, StorageArea.eSchemaTable.crmd_opport_conc, _
                                                dsRow.id_opport_conc, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _Dataopport_conc.Update_Detail_Opport_Conc(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Supprimer une concurrence
    ''' </summary>
    ''' <param name="p_id_opport_conc">Contexte</param>
    Public Function Remove_opport_conc(ByVal p_id_opport_conc As Integer) As Boolean

        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        ' The removal is traced first, in the same transaction as the delete done by
        ' Remove_Opport_Conc; no business rule runs on removal.
        If Not _AppModif.Trace_Logical_Remove(StorageArea.eSchemaTable.crmd_opport_conc, _
                                                        p_id_opport_conc) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _Dataopport_conc.Remove_Opport_Conc(p_id_opport_conc) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    ''' <summary>
    '''   Règles métier sur la société 
    '''   Applications des recommandations client
    ''' </summary>
    ''' <param name="p_row">ligne à vérifier</param>
    ''' <returns>True si les règles sont acceptées, False dans  le cas contraire</returns>
    Private Function f_Rule_Societe(ByVal p_row As StorageArea.dsOpportConc0.crmd_opport_concRow) As Boolean

        Dim cla_ao_part As DataLayer.claDataOpportPart

        ' A company id of zero or less means no company was chosen.
        If p_row.id_societe <= 0 Then
            _ErrorMsg = g_Local.GetText("_#0051", "Un concurrent doit être rataché à une société.")
            Return False
        End If
        ' A lookup failure returns False without a message; otherwise Result_Id holds the company
        ' of the opportunity itself, which may not also be listed as its competitor.
        If Not _Dataopport_conc.GetIdSociete_ByOpport(p_row.id_opport) Then
            Return False
        Else
            If _Dataopport_conc.Result_Id = p_row.id_societe Then
                _ErrorMsg = g_Local.GetText("_#0190", "La société associée à l'opportunité de vente ne peut figurer dans la liste des concurrences.")
                Return False
            End If
        End If
        ' Counts this opportunity's competitor rows for the same company, passing the row's own
        ' id_opport_conc as the third argument; any count above zero rejects the row as a
        ' duplicate.
        If Not _Dataopport_conc.Count_ByOpport_Societe(p_row.id_opport, _
                                                p_row.id_societe, p_row.id_opport_conc) Then
            Return False
        End If
        If _Dataopport_conc.Result_Count > 0 Then
            _ErrorMsg = g_Local.GetText("_#0052", "Cette société existe déjà dans la liste des concurrents.")
            Return False
        End If
        ' A company already listed as a partner of the same opportunity is refused as well;
        ' claAppOpportPart makes the mirror check against the competitor list.
        cla_ao_part = New DataLayer.claDataOpportPart(_Id_env)
        If Not cla_ao_part.Count_ByOpport_Societe(p_row.id_opport, p_row.id_societe, 0) Then
            Return False
        End If
        If cla_ao_part.Result_Count > 0 Then
            _ErrorMsg = g_Local.GetText("_#0054", "Cette société existe déjà dans la liste des partenaires.")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    '''   Règles métier sur l'objet 
    '''   Applications des recommandations client
    ''' </summary>
    ''' <param name="p_row">ligne à vérifier</param>
    ''' <returns>True si les règles sont acceptées, False dans  le cas contraire</returns>
    Private Function f_Rule_Objet(ByVal p_row As StorageArea.dsOpportConc0.crmd_opport_concRow) As Boolean

        Dim v_Id As Integer = 1
        Dim card As Integer = 0

        ' Only a blank or whitespace-only label is replaced; a non-blank one is kept unchanged,
        ' surrounding spaces included.
        If p_row.objet_conc.Trim.Length = 0 Then
            ' Numbers the default label upward until GetId_ByObjet returns an id of zero or less.
            ' For example, if labels numbered 1 and 2 already resolve to ids, card reaches 3 and
            ' the row gets the localized text for _#0007 followed by 3. v_Id starts at 1 only so
            ' the loop runs at least once.
            Do While v_Id > 0
                card += 1
                p_row.objet_conc = g_Local.GetText("_#0007", "Concurrent") & " " & card.ToString
                If Not _Dataopport_conc.GetId_ByObjet(p_row.objet_conc) Then
                    Return False
                End If
                v_Id = _Dataopport_conc.Result_Id
            Loop
        End If

        Return True
    End Function

#End Region

End Class
