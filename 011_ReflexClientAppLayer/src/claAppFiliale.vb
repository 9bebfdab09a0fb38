' Application-layer logic for parent and subsidiary links between companies: it lists links with
' counts, creates a link, changes its ownership percentage and removes it. Each write opens a
' g_DataLayer transaction, checks its rules, records a claAppModif trace, writes through
' claDataFiliale, then commits, rolling back at the first failure. The rules refuse empty or self
' links, duplicate links, and any change that would take a subsidiary's owned capital above 100
' percent.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Kernel

Public Class claAppFiliale

    Dim _DataFiliale As DataLayer.claDataFiliale
    Dim _AppModif As claAppModif

    Dim _Id_env As Integer
    Dim _Id_user As Integer

    ''' <summary>
    ''' Holds the user message from the last write and is cleared at the start of each write by
    ''' f_Raz_indicateurs. Failures reported only by the data layer leave it empty.
    ''' </summary>
    Dim _ErrorMsg As String = ""

    Dim _Nom_Contact_Zero As String = ""
    Dim _Lib_Filiale_Zero As String = ""

#Region " Constructeur "

    Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)
        _Id_env = p_Id_env
        _Id_user = p_Id_user
        _DataFiliale = New DataLayer.claDataFiliale(p_Id_env)
        _AppModif = New claAppModif()
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

#End Region

#Region " Utilitaires "

    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
    End Sub

#End Region

#Region " Liste des filiales "

    '================================================================
    '   Lecture de la liste des filiales
    '================================================================
    Public Sub Fill_Liste_Filiale(ByVal ds As dsFiliale1, ByVal p_id_societe As Integer)

        Dim drFiliales As dsFiliale1.crmd_filialeRow

        ds.Clear()
        _DataFiliale.Fill_Liste_Filiale(ds, p_id_societe)

        'implémente le nombre de filiales filles
        For Each drFiliales In ds.crmd_filiale.Rows
            ' For each link, the counts describe the company on the other side of p_id_societe:
            ' the parent when the listed company is the subsidiary, and the subsidiary otherwise.
            ' For example, listing company 5 with a row where 3 is the parent and 5 the subsidiary
            ' stores the counts for company 3.
            If drFiliales.id_societe_filiale = p_id_societe Then
                ' Each count call overwrites Result_Count, so the value is copied right after each
                ' call.
                _DataFiliale.Count_ByIdSocieteMere(drFiliales.id_societe_mere)
                drFiliales.nb_societe_filiale = _DataFiliale.Result_Count
                _DataFiliale.Count_ByIdSocieteFiliale(drFiliales.id_societe_mere)
                drFiliales.nb_societe_mere = _DataFiliale.Result_Count
            Else
                _DataFiliale.Count_ByIdSocieteMere(drFiliales.id_societe_filiale)
                drFiliales.nb_societe_filiale = _DataFiliale.Result_Count
                _DataFiliale.Count_ByIdSocieteFiliale(drFiliales.id_societe_filiale)
                drFiliales.nb_societe_mere = _DataFiliale.Result_Count
            End If
        Next

    End Sub

#End Region

#Region " Detail d'une filiale "

    '================================================================
    '   Nouvelle filiale
    '================================================================
    Public Sub New_Detail_Filiale(ByVal ds As dsFiliale0)

        ds.Clear()

        Dim FiliRow As dsFiliale0.crmd_filialeRow

        'new
        FiliRow = ds.crmd_filiale.Newcrmd_filialeRow
        ' The data layer initialises the row; Add_Detail_Filiale later reads the companies, the
        ' relation and the percentage from it.
        _DataFiliale.Init_Row_Filiale(FiliRow)
        ds.crmd_filiale.Addcrmd_filialeRow(FiliRow)

    End Sub

    '================================================================
    '   Ajout d'une filiale
    '================================================================
    Public Function Add_Detail_Filiale(ByVal ds As dsFiliale0) As Boolean

        Dim FilRow As dsFiliale0.crmd_filialeRow
        ' Only the first row is used, so ds must already hold it, as New_Detail_Filiale provides.
        FilRow = CType(ds.crmd_filiale.Rows(0), dsFiliale0.crmd_filialeRow)
        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' Rules run in order: first a valid, new link, then the capital check with the full
        ' percentage of the new link.
        If f_Rule_Filiation_Unique(FilRow) = False Then
            g_DataLayer.Rollback()
            Return False
        End If
        If f_Rule_Capitalisation(FilRow.id_societe_filiale, FilRow.pourcentage) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        FilRow.id_filiale = CInt(g_DataLayer.GetNextId(eSchemaTable.crmd_filiale))
        ' An id of 0 from GetNextId is treated as failure and undoes the transaction.
        If FilRow.id_filiale = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If

        'trace
        If _AppModif.Trace_Add(eSchemaTable.crmd_filiale, FilRow.id_filiale) = False Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'maj
        If _DataFiliale.Update_Detail_Filiale(ds) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function

#End Region

#Region " Update percent filiale "

    ''' <summary>
    ''' Changes the percentage of one link. Only increases are checked against the cap, and only by
    ''' the difference: going from 20 to 50 checks 30 against the subsidiary's current total, while
    ''' a decrease skips the rule. The old value is recorded in the trace before the write.
    ''' </summary>
    Public Function Update_Pourcentage(ByVal p_Id_Filiale As Integer, ByVal p_Id_Societe_Filiale As Integer, ByVal p_Ancien_Pourcentage As Integer, ByVal p_Nouveau_Pourcentage As Integer) As Boolean

        Dim ds As New dsFiliale0
        Dim Diff As Integer
        Dim IdColumn As Integer

        f_Raz_indicateurs()
        g_DataLayer.BeginTransaction()

        'on vérifie le incrément uniquement pour les augmentation de pourcentage.  
        Diff = p_Nouveau_Pourcentage - p_Ancien_Pourcentage
        If Diff > 0 Then
            If f_Rule_Capitalisation(p_Id_Societe_Filiale, Diff) = False Then
                g_DataLayer.Rollback()
                Return False
            End If
        End If

        'trace
        ds.crmd_filiale.IdentifyColumns()
        IdColumn = _AppModif.ColumnName_2_IdColumn(ds, "pourcentage")
        If _AppModif.Trace_Update(eSchemaTable.crmd_filiale, IdColumn, p_Id_Filiale, p_Ancien_Pourcentage) = False Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        'modif
        If _DataFiliale.Update_Pourcentage(p_Id_Filiale, CByte(p_Nouveau_Pourcentage)) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function

#End Region

#Region " Remove/UnRemove d'une filiale "

    '================================================================
    '   Remove d'une filiale
    '================================================================
    Public Function Remove_Filiale(ByVal p_id_Filiale As Integer) As Boolean

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' f_Rule_Zero_References accepts every id, so removal can fail only in the trace or in the
        ' data layer.
        If f_Rule_Zero_References(p_id_Filiale) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        If _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_filiale, p_id_Filiale) = False Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If _DataFiliale.Remove_Filiale(p_id_Filiale) = False Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()

    End Function

    '================================================================
    '  Regles de gestion
    '================================================================
    Private Function f_Rule_Zero_References(ByVal Id_Filiale As Integer) As Boolean
        Return True
    End Function

    Private Function f_Rule_Filiation_Unique(ByVal p_row As dsFiliale0.crmd_filialeRow) As Boolean
        Dim ReturnValue As Integer

        ' A link needs both companies set and different from each other. The third check looks for
        ' an existing link with the same parent, subsidiary and relation.
        If p_row.id_societe_mere = 0 Or p_row.id_societe_filiale = 0 Then
            _ErrorMsg = g_Local.GetText("_#0013", "Une des 2 sociétés n'est pas renseignée.")
            Return False
        End If

        If p_row.id_societe_mere = p_row.id_societe_filiale Then
            _ErrorMsg = g_Local.GetText("_#0014", "Relation d'une société sur elle-même.")
            Return False
        End If

        If _DataFiliale.GetId_ByIdSociete(p_row.id_societe_mere, p_row.id_societe_filiale, p_row.id_relation) = False Then
            Return False
        End If
        ReturnValue = _DataFiliale.Result_Id

        ' Any id above 0 counts as a duplicate link.
        If ReturnValue > 0 Then
            _ErrorMsg = g_Local.GetText("_#0015", "Cette relation existe déjà.")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Adds p_Pourcentage to the subsidiary's current capitalisation and rejects any total above
    ''' 100, putting that total in the message. For example, 70 held plus 40 gives 110 and fails,
    ''' while 70 plus 30 gives exactly 100 and passes. A failed read returns False with no message.
    ''' </summary>
    Private Function f_Rule_Capitalisation(ByVal p_id_Societe_Filiale As Integer, ByVal p_Pourcentage As Integer) As Boolean

        Dim ReturnValue As Integer

        If _DataFiliale.GetCapitalisation(p_id_Societe_Filiale) = False Then
            Return False
        End If

        ReturnValue = _DataFiliale.Result_Capitalisation + p_Pourcentage
        If ReturnValue > 100 Then
            _ErrorMsg = g_Local.GetText("_#0016", "Le pourcentage du capital serait de %1 %.", ReturnValue.ToString)
            Return False
        End If

        Return True

    End Function

#End Region

End Class
