' Manages project records for the current environment: it creates, loads, saves, logically removes
' or restores projects, and reads project labels. Each write method clears the error text, opens a
' transaction on the shared data layer, runs its business rules, records an audit trace through
' claAppModif, lets claDataProjet write, then commits. Any failed step rolls back and returns
' False. After a call, callers read ErrorMsg and LastRequest to learn why it failed or what
' request ran. The add and update paths read a one-row dsProjet0, as prepared by New_Detail_Projet
' or Fill_Detail_Projet.
#Region "Imports"
Imports CalreVo.Kernel
Imports System.Collections
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
#End Region

Public Class claAppProjet
#Region "Propriétés privées"
    Private _oBag As StorageArea.claBag
    Private _AppModif As claAppModif
    Private _AppCache As claAppCache

    Private _DataProjet As DataLayer.claDataProjet
    ''' <summary>
    ''' Created on first use by the reference check, since only removal needs opportunity counts.
    ''' </summary>
    Private _DataOpport As DataLayer.claDataOpport

    ''' <summary>
    ''' Cached label of project id 0. Empty means not loaded yet, so a failed lookup is retried on
    ''' the next call.
    ''' </summary>
    Private _Lib_Projet_Zero As String = ""

    Private _Id_env As Integer
    Private _Id_user As Integer
    ''' <summary>
    ''' Reset at the start of each business method and filled only by rule checks and audit-trace
    ''' failures, so it can stay empty after a False result from the data layer.
    ''' </summary>
    Private _ErrorMsg As String = ""
#End Region
#Region "Constructeurs, destructeurs"
    Public Sub New(ByVal p_obag As claBag)
        Me._oBag = p_obag
        Me._Id_env = p_obag.UserProfile.Id_Env
        Me._Id_user = p_obag.UserProfile.Id_User

        Me._DataProjet = New claDataProjet(Me._Id_env)
        Me._AppModif = New claAppModif
        Me._AppCache = New claAppCache(Me._Id_env, Me._Id_user, True)
    End Sub
#End Region
#Region "Propriétés publiques"
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return Me._ErrorMsg
        End Get
    End Property

    Public ReadOnly Property LastRequest() As String
        Get
            If Me._DataProjet Is Nothing = False Then
                Return Me._DataProjet.Result_Request
            Else
                Return ""
            End If
        End Get
    End Property
#End Region
#Region "Méthodes privées"
#Region "Méthodes obligatoires"
    Private Sub f_Raz_indicateurs()
        Me._ErrorMsg = ""
    End Sub
#End Region
#Region "Méthodes optionnelles"
    ''' <summary>
    ''' Queries the data layer only while the cached text is empty, asking without the non-cancelled
    ''' filter.
    ''' </summary>
    Private Function f_Get_Lib_Projet_Zero() As String
        If Me._Lib_Projet_Zero.Length = 0 Then
            If Me._DataProjet.GetLib_ByIdProjet(0, False) = True Then
                Me._Lib_Projet_Zero = Me._DataProjet.Result_Libelle
            End If
        End If
        Return Me._Lib_Projet_Zero
    End Function
#End Region
#End Region
#Region "Méthodes métiers publiques"

#Region "Fiche Projet"
    ''' <summary>
    ''' Clears ds and leaves exactly one new row initialised for the current environment;
    ''' Add_Detail_Projet later reads that row at index 0.
    ''' </summary>
    Public Sub New_Detail_Projet(ByVal ds As StorageArea.dsProjet0)
        ds.Clear()
        Dim row As dsProjet0.crmd_projetRow = ds.crmd_projet.InitNewRow(Me._Id_env)
        ds.crmd_projet.Addcrmd_projetRow(row)
    End Sub

    Public Sub Fill_Detail_Projet(ByVal ds As dsProjet0, ByVal p_id_projet As Integer)
        ds.Clear()
        Me._DataProjet.Fill_Detail_projet(ds, p_id_projet)
    End Sub

    Public Function Add_Detail_Projet(ByVal ds As StorageArea.dsProjet0) As Boolean
        ' Only the first row is used, so ds must hold at least one row.
        Dim row As dsProjet0.crmd_projetRow = CType(ds.crmd_projet.Rows(0), dsProjet0.crmd_projetRow)

        Me.f_Raz_indicateurs()
        [Global].g_DataLayer.BeginTransaction()

        ' May replace a blank label before anything is written, so the generated label is the one
        ' traced and saved.
        If Me.f_Rule_Libelle(row) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        ' The id is drawn inside the open transaction, and a result of 0 is treated as failure.
        row.id_projet = CInt([Global].g_DataLayer.GetNextId(eSchemaTable.crmd_projet))

        If row.id_projet = 0 Then
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        ' Tracing before the write keeps the audit entry and the row in one transaction, so a
        ' later failure undoes both.
        If Me._AppModif.Trace_Add(eSchemaTable.crmd_projet, row.id_projet) = False Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        If Me._DataProjet.Update_Detail_projet(ds) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        ' The commit result becomes the method result, so a failed commit also returns False.
        Return [Global].g_DataLayer.Commit()
    End Function

    Public Function Update_Detail_Projet(ByVal ds As StorageArea.dsProjet0) As Boolean
        Dim row As dsProjet0.crmd_projetRow = CType(ds.crmd_projet.Rows(0), dsProjet0.crmd_projetRow)
        Me.f_Raz_indicateurs()
        [Global].g_DataLayer.BeginTransaction()

        If Me.f_Rule_Libelle(row) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        ' Change extraction runs before Update_Detail_projet writes ds, inside the same
        ' transaction, so a failed write rolls back the recorded changes too.
        If Me._AppModif.Extract_Changes(ds, eSchemaTable.crmd_projet, row.id_projet, "") = False Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        If Me._DataProjet.Update_Detail_projet(ds) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        Return [Global].g_DataLayer.Commit()
    End Function

    Public Function Remove_Projet(ByVal p_id_projet As Integer) As Boolean
        Me.f_Raz_indicateurs()
        [Global].g_DataLayer.BeginTransaction()

        ' Removal is refused while any opportunity still refers to the project, and the reason
        ' goes to ErrorMsg.
        If Me.f_Rule_Zero_References(p_id_projet) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        If Me._AppModif.Trace_Logical_Remove(eSchemaTable.crmd_projet, p_id_projet) = False Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        ' Logical removal: the trace is written first, then the data layer marks the project, and
        ' both commit together.
        If Me._DataProjet.Remove_Projet(p_id_projet) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        Else
            Return [Global].g_DataLayer.Commit()
        End If
    End Function

    Public Function UnRemove_Projet(ByVal p_id_projet As Integer) As Boolean
        Me.f_Raz_indicateurs()
        [Global].g_DataLayer.BeginTransaction()

        If Me.f_Rule_UnRemove(p_id_projet) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        If Me._AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_projet, p_id_projet) = False Then
            Me._ErrorMsg = Me._AppModif.ErrorMsg
            [Global].g_DataLayer.Rollback()
            Return False
        End If

        If Me._DataProjet.UnRemove_Projet(p_id_projet) = False Then
            [Global].g_DataLayer.Rollback()
            Return False
        Else
            Return [Global].g_DataLayer.Commit()
        End If
    End Function

#End Region

#Region "Liste projets"
    Public Sub Fill_Liste_Projets(ByVal ds As dsProjet1)
        ds.Clear()
        Me._DataProjet.Fill_Liste_Projets(ds)
    End Sub

    Function Get_ColumnList() As ArrayList
        Return Me._DataProjet.Get_ColumnList
    End Function
#End Region

    ''' <summary>
    ''' Id 0 is served from the cache and ignores p_non_annule_seulement. Other ids return an empty
    ''' string when the lookup fails.
    ''' </summary>
    Public Function Get_Lib_Projet(ByVal p_Id_Projet As Integer, ByVal p_non_annule_seulement As Boolean) As String
        If p_Id_Projet = 0 Then
            Return Me.f_Get_Lib_Projet_Zero()
        Else
            If Me._DataProjet.GetLib_ByIdProjet(p_Id_Projet, p_non_annule_seulement) Then
                Return Me._DataProjet.Result_Libelle
            Else
                Return ""
            End If
        End If
    End Function

#End Region

#Region "Méthodes métiers privées"

#Region "Méthodes obligatoires"
    Private Function f_Rule_Zero_References(ByVal p_Id_Projet As Integer) As Boolean
        Dim l_Count As Integer = 0

        If Me._DataOpport Is Nothing Then
            Me._DataOpport = New DataLayer.claDataOpport(Me._Id_env)
        End If

        ' A failed count blocks removal without setting ErrorMsg.
        If Not Me._DataOpport.Count_ByIdProjet(p_Id_Projet) Then
            Return False
        End If

        l_Count = Me._DataOpport.Result_Count

        ' Example: a count of 1 uses the singular text; a count of 3 gives the plural text with %1
        ' filled by 3; a count of 0 lets removal proceed.
        If l_Count = 1 Then
            Me._ErrorMsg = [Global].g_Local.GetText("_#0370", "Il existe 1 opportunité pour ce projet.")
            Return False
        End If

        If l_Count > 1 Then
            Me._ErrorMsg = [Global].g_Local.GetText("_#0371", "Il existe %1 opportunités pour ce projet.", l_Count.ToString)
            Return False
        End If

        Return True
    End Function

    Private Function f_Rule_Libelle(ByVal p_row As dsProjet0.crmd_projetRow) As Boolean
        Dim l_delta As Integer = 1
        Dim i As Integer = 0

        ' A blank or whitespace-only label is replaced by the localized text for key _#0372 plus a
        ' counter, trying 1, 2, 3 and so on until the lookup finds no project with that label.
        If p_row.lib_projet.Trim.Length = 0 Then
            While l_delta > 0
                i += 1
                p_row.lib_projet = [Global].g_Local.GetText("_#0372", "Projet") & " " & i.ToString

                If Me._DataProjet.GetId_ByLibProjet(p_row.lib_projet) = False Then
                    Return False
                End If

                ' Example: if projects labelled with counters 1 and 2 exist, Result_Id is positive
                ' twice, and the loop stops on counter 3 when Result_Id comes back 0 or less,
                ' keeping that label.
                l_delta = Me._DataProjet.Result_Id
            End While
        End If
        Return True
    End Function

    Private Function f_Rule_UnRemove(ByVal Id_projet As Integer) As Boolean
        Return True
    End Function
#End Region
#End Region
End Class
