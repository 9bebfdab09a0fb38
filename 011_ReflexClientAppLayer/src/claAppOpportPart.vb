' Manages the partners of an opportunity, with the same shape as the competitor tasks. It offers
' list and detail reads into typed datasets, a blank row for a new partner, and add, update and
' remove inside a transaction. Each write clears _ErrorMsg, opens the transaction on g_DataLayer,
' applies the company and label rules, traces the change through claAppModif, writes through
' claDataOpportPart and commits. The first failure rolls back and returns False. The company rule
' also consults the competitor table, so neither class accepts a company already in the other list
' of the same opportunity.
Imports CalreVo.Kernel

''' -----------------------------------------------------------------------------
''' Project	 : ReflexClient_al
''' Class	 : AppLayer.claAppOpportPart
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Tâches métier liées aux partenaires
''' </summary>
''' -----------------------------------------------------------------------------
Public Class claAppOpportPart

    ''' <summary>
    ''' Bound to the environment id given to the constructor; its Result_Id and Result_Count carry
    ''' lookup answers back to the rules.
    ''' </summary>
    Private _DataOpport_Part As DataLayer.claDataOpportPart
    Private _AppModif As claAppModif
    ''' <summary>
    ''' _Id_env is reused in f_Rule_Societe to build the competitor data object.
    ''' </summary>
    Private _Id_env, _Id_user As Integer
    ''' <summary>
    ''' Cleared at the start of each write and filled by a rule or from _AppModif; failing
    ''' data-layer calls in this class leave it empty.
    ''' </summary>
    Private _ErrorMsg As String = ""

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)

        MyBase.New()

        _Id_env = p_Id_env
        _Id_user = p_Id_user
        _DataOpport_Part = New DataLayer.claDataOpportPart(p_Id_env)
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

#Region "Liste des partenaires d'une opportunité"

    ''' <summary>
    ''' Remplir la liste des partenaire
    ''' </summary>
    Public Sub Fill_Liste_Opport_Part(ByVal ds As StorageArea.dsOpportPart1, _
                                        ByVal p_id_opport As Integer)

        Dim dsRow As StorageArea.dsOpportPart1.crmd_opport_partRow

        ' Cleared first so only this opportunity's partners appear.
        ds.Clear()
        _DataOpport_Part.Fill_Liste_Opport_Part(ds, p_id_opport)
        ' Each memo is cut to its first line for display, so the list rows no longer carry the
        ' full memo text.
        For Each dsRow In ds.crmd_opport_part
            dsRow.memo_part = StringTools.Get_1stLine(dsRow.memo_part)
        Next
    End Sub

#End Region

#Region "Détail du partenaire"

    ''' <summary>
    ''' Créer un nouveau dataset de partenariat
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    Public Sub New_Detail_Opport_Part(ByVal ds As StorageArea.dsOpportPart0, _
                                    ByVal p_id_opport As Integer)

        Dim dsRow As StorageArea.dsOpportPart0.crmd_opport_partRow

        ds.Clear()
        ' Defaults come from Init_Row_Opport_Part; id_opport_part is only assigned when
        ' Add_Detail_Opport_Part reserves an id.
        dsRow = ds.crmd_opport_part.Newcrmd_opport_partRow
        _DataOpport_Part.Init_Row_Opport_Part(dsRow)
        dsRow.id_opport = p_id_opport
        ds.crmd_opport_part.Addcrmd_opport_partRow(dsRow)
    End Sub

    ''' <summary>
    ''' Lire un Opport_Part
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    ''' <param name="p_id_Opport_Part">Contexte</param>
    Public Sub Fill_Detail_Opport_Part(ByVal ds As StorageArea.dsOpportPart0, _
                                        ByVal p_id_Opport_Part As Integer)

        ds.Clear()
        _DataOpport_Part.Fill_Detail_Opport_Part(ds, p_id_Opport_Part)
    End Sub
    ''' <summary>
    ''' Créer un nouveau partenaire
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    Public Function Add_Detail_Opport_Part(ByVal ds As StorageArea.dsOpportPart0) As Boolean

        Dim dsRow As StorageArea.dsOpportPart0.crmd_opport_partRow

        ' Only row 0 is checked and given an id, so ds must have been prepared by
        ' New_Detail_Opport_Part or Fill_Detail_Opport_Part.
        dsRow = ds.crmd_opport_part(0)
        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        If Not f_Rule_Societe(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If
        ' f_Rule_Objet may write a default label into objet_part, and that value is the one saved.
        If Not f_Rule_Objet(dsRow) Then
            g_DataLayer.Rollback()
            Return False
        End If
        ' Reserved only after both rules pass; an id of 0 counts as failure.
        dsRow.id_opport_part = g_DataLayer.GetNextId(StorageArea.eSchemaTable.crmd_opport_part)
        If dsRow.id_opport_part = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If
        ' Traced under the new id in the same transaction as the insert, so both persist or
        ' neither does.
        If Not _AppModif.Trace_Add(StorageArea.eSchemaTable.crmd_opport_part, _
                                                dsRow.id_opport_part) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _DataOpport_Part.Update_Detail_Opport_Part(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' Returns Commit's own result, so a failed commit also yields False.
        Return g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Mettre à jour un détail de partenariat
    ''' </summary>
    ''' <param name="ds">Dataset de sortie</param>
    Public Function Update_Detail_Opport_Part(ByVal ds As StorageArea.dsOpportPart0) As Boolean

        Dim dsRow As StorageArea.dsOpportPart0.crmd_opport_partRow

        dsRow = ds.crmd_opport_part(0)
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
        ' The change trace is written in the same transaction as the update that follows.
        If Not _AppModif.Extract_Changes(ds, StorageArea.eSchemaTable.crmd_opport_part, _
                                            dsRow.id_opport_part, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _DataOpport_Part.Update_Detail_Opport_Part(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    ''' <summary>
    ''' Supprimer un Opport_Part
    ''' </summary>
    ''' <param name="p_id_Opport_Part">Contexte</param>
    Public Function Remove_Opport_Part(ByVal p_id_Opport_Part As Integer) As Boolean

        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()
        ' The removal is traced, then the row is removed, both in one transaction; no business
        ' rule runs here.
        If Not _AppModif.Trace_Logical_Remove(StorageArea.eSchemaTable.crmd_opport_part, _
                                                p_id_Opport_Part) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If
        If Not _DataOpport_Part.Remove_Opport_Part(p_id_Opport_Part) Then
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
    Private Function f_Rule_Societe(ByVal p_row As StorageArea.dsOpportPart0.crmd_opport_partRow) As Boolean

        Dim cla_ao_conc As DataLayer.claDataOpportConc

        ' A company id of zero or less means none was chosen.
        If p_row.id_societe <= 0 Then
            _ErrorMsg = g_Local.GetText("_#0053", "Un partenaire doit être rataché à une société.")
            Return False
        End If
        ' A lookup failure returns False with no message; otherwise Result_Id is the company of
        ' the opportunity itself, which cannot be its own partner.
        If Not _DataOpport_Part.GetIdSociete_ByOpport(p_row.id_opport) Then Return False
        If _DataOpport_Part.Result_Id = p_row.id_societe Then
            _ErrorMsg = g_Local.GetText("_#0192", "La société associée à l'opportunité de vente ne peut figurer dans la liste des partenariats.")
            Return False
        End If
        ' Counts this opportunity's partner rows for the same company, passing the row's own
        ' id_opport_part as the third argument; a count above zero marks a duplicate.
        If Not _DataOpport_Part.Count_ByOpport_Societe(p_row.id_opport, _
                                                p_row.id_societe, p_row.id_opport_part) Then
            Return False
        End If
        If _DataOpport_Part.Result_Count > 0 Then
            _ErrorMsg = g_Local.GetText("_#0054", "Cette société existe déjà dans la liste des partenaires.")
            Return False
        End If
        ' A company already among this opportunity's competitors is refused; claAppOpportConc
        ' checks the partner list the same way.
        cla_ao_conc = New DataLayer.claDataOpportConc(_Id_env)
        If Not cla_ao_conc.Count_ByOpport_Societe(p_row.id_opport, p_row.id_societe, 0) Then
            Return False
        End If
        If cla_ao_conc.Result_Count > 0 Then
            _ErrorMsg = g_Local.GetText("_#0052", "Cette société existe déjà dans la liste des concurrents.")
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
    Private Function f_Rule_Objet(ByVal p_row As StorageArea.dsOpportPart0.crmd_opport_partRow) As Boolean

        Dim v_Id As Integer = 1
        Dim card As Integer = 0

        ' Only a blank or whitespace-only label is replaced; a typed label is kept as entered.
        If p_row.objet_part.Trim.Length = 0 Then
            ' Tries the localized text of _#0006 followed by 1, 2, 3 and so on until GetId_ByObjet
            ' gives an id of zero or less. With labels 1 and 2 already taken, the row gets number
            ' 3. v_Id starts at 1 so the loop runs at least once.
            Do While v_Id > 0
                card += 1
                p_row.objet_part = g_Local.GetText("_#0006", "Partenaire") & " " & card.ToString
                If Not _DataOpport_Part.GetId_ByObjet(p_row.objet_part) Then Return False
                v_Id = _DataOpport_Part.Result_Id
            Loop
        End If

        Return True
    End Function

#End Region

End Class
