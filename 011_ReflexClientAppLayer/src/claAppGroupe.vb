' Application-layer management of company groups: listing them with per-user visibility flags, and
' creating, editing, logically removing and restoring a group. The constructor reads the
' environment, the user and two visibility privileges from the claBag user profile once, and later
' calls use those values. Each write method clears the error message and opens a transaction on
' g_DataLayer. It then checks a business rule, records the change through claAppModif, writes
' through claDataGroupe and commits. A failed step rolls back and returns False, with ErrorMsg set
' when a rule or the trace gives a reason.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer
Imports CalreVo.Common
Imports CalreVo.Kernel

' Classe de couche application pour : groupe ---------------------------------------------------
Public Class claAppGroupe

    Private _oBag As claBag
    Private _DataGroupe As claDataGroupe
    Private _DataSociete As claDataSociete
    Private _AppModif As claAppModif

    Private _Id_env As Integer
    Private _Id_user As Integer

    Private _ErrorMsg As String = ""

    Private _oSoundex As claSoundex
    ''' <summary>
    ''' Captured at construction, so a privilege change affects only a new instance.
    ''' </summary>
    Private _Option_Toutes As Boolean
    Private _Option_Equipe As Boolean

    ' Constructeur -----------------------------------------------------------------------------------------
    Public Sub New(ByVal p_oBag As claBag)

        _oBag = p_oBag
        _Id_env = p_oBag.UserProfile.Id_Env
        _Id_user = p_oBag.UserProfile.Id_User
        _DataGroupe = New claDataGroupe(_Id_env)
        _AppModif = New claAppModif
        ' Created on first need by f_Rule_Zero_References.
        _DataSociete = Nothing
        _oSoundex = New claSoundex()

        _Option_Toutes = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_sociétés_toutes)
        _Option_Equipe = _oBag.UserProfile.Privilege.Get(ePrivilege.Visibilité_des_sociétés_de_mon_équipe)
    End Sub

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    Private Sub f_Raz_indicateurs()
        _ErrorMsg = ""
    End Sub

    ' Liste des groupes -----------------------------------------------------------------

    Public Sub Fill_Liste_Groupe(ByVal ds As dsGroupe1)
        ds.Clear()
        _DataGroupe.Fill_Liste_groupe(ds)

        Dim row As dsGroupe1.crmd_groupeRow
        ' Each group's flags are computed from its child company rows.
        For Each row In ds.crmd_groupe
            Set_Filter_Row(row)
        Next
        'on réinitialise le statut du dataset 
        'pour que les modifs faites par la methode Set_Filter (filtre_mes, filtre_equipe)
        'ne soient pas repercutées en base 
        ds.AcceptChanges()
    End Sub


    ''' <summary>
    ''' Sets three flags on the group row from its companies: filtre_mes when the connected user is
    ''' one of a company's three commercials or its suivi_affaire, filtre_equipe when team
    ''' visibility is granted and one of its commercials is in the user's team, and filtre_visible
    ''' from either of those, or always True with all-companies visibility. Example: user commercial
    ''' 12, one company with id_commercial_2 = 12 and no privileges gives mes True, equipe False,
    ''' visible True. A group with no companies is visible only with the all-companies privilege.
    ''' </summary>
    Public Sub Set_Filter_Row(ByVal p_row_Groupe As dsGroupe1.crmd_groupeRow)


        Dim filtre_equipe As Boolean = False
        Dim filtre_mes As Boolean = False
        Dim filtre_visible As Boolean = False

        Dim childRows As dsGroupe1.crmd_societeRow()
        childRows = p_row_Groupe.getSocieteOfGroupe

        Dim row_soc As dsGroupe1.crmd_societeRow
        For Each row_soc In childRows
            '------------------------------------------------------------------------------
            ' le groupe est-il visible par le commercial connecté ?
            '------------------------------------------------------------------------------
            If _oBag.UserProfile.Id_Commercial > 0 Then
                If row_soc.id_commercial = _oBag.UserProfile.Id_Commercial OrElse row_soc.id_commercial_2 = _oBag.UserProfile.Id_Commercial OrElse row_soc.id_commercial_3 = _oBag.UserProfile.Id_Commercial Then
                    filtre_mes = True
                End If
            End If
            '------------------------------------------------------------------------------
            ' le groupe est-il visible par le suivi_affaire connecté ?
            '------------------------------------------------------------------------------
            If _oBag.UserProfile.Id_Suivi_Affaire > 0 Then
                If row_soc.id_suivi_affaire = _oBag.UserProfile.Id_Suivi_Affaire Then
                    filtre_mes = True
                End If
            End If

            '------------------------------------------------------------------------------
            ' le groupe est-il visible par un membre de l'equipe du commmercial connecté 
            '------------------------------------------------------------------------------
            If _Option_Equipe Then

                ' Continue For only skips the team flag for a company with no commercial in the
                ' team; flags already set stay as they are.
                If Not (_oBag.UserProfile.TabEquipeCom.Contains(row_soc.id_commercial) _
                    OrElse _oBag.UserProfile.TabEquipeCom.Contains(row_soc.id_commercial_2) _
                    OrElse _oBag.UserProfile.TabEquipeCom.Contains(row_soc.id_commercial_3)) Then
                    'on passe à la société suivante
                    Continue For
                End If

                filtre_equipe = True

                'les droits du profil du commercial connecté ne lui permettent pas de voir toutes les sociétés 
                'il voit les sociétés dont il est commercial ou les sociétés dont son equipe est commerciale 
            End If
        Next
        '------------------------------------------------------------------------------
        ' calcul du flag de visibilité du groupe 
        '------------------------------------------------------------------------------
        If _Option_Toutes Then
            filtre_visible = True
        Else
            filtre_visible = (filtre_equipe _
                                                           OrElse filtre_mes)
        End If
        p_row_Groupe.filtre_equipe = filtre_equipe
        p_row_Groupe.filtre_mes = filtre_mes
        p_row_Groupe.filtre_visible = filtre_visible
    End Sub


    Public Sub New_Detail_Groupe(ByVal ds As dsGroupe0)
        Dim row As dsGroupe0.crmd_groupeRow

        ds.Clear()

        ' Creates the single row the detail methods read as Rows(0); Init_Row_Groupe sets its
        ' defaults before it is added.
        row = ds.crmd_groupe.Newcrmd_groupeRow
        _DataGroupe.Init_Row_Groupe(row)
        ds.crmd_groupe.Addcrmd_groupeRow(row)
    End Sub

    ' Accès aux détails d'un groupe ------------------------------------------------------------
    Public Sub Fill_Detail_Groupe(ByVal ds As dsGroupe0, ByVal p_id_groupe As Integer)
        ds.Clear()
        _DataGroupe.Fill_Detail_groupe(ds, p_id_groupe)
    End Sub

    ' Ajout d'un nouveau groupe ----------------------------------------------------------------
    Public Function Add_Detail_Groupe(ByVal ds As dsGroupe0) As Boolean
        ' The group is expected as the first row, as New_Detail_Groupe creates it.
        Dim Row_Groupe As dsGroupe0.crmd_groupeRow = _
            ds.crmd_groupe.Rows(0)

        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' The name rule runs inside the transaction; it may name a blank group or reject a
        ' duplicate.
        If Not f_Rule_Lib_groupe(Row_Groupe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The id must be assigned before the trace and the write, since both use it; 0 is treated
        ' as failure to get an id.
        Row_Groupe.id_groupe = g_DataLayer.GetNextId(eSchemaTable.crmd_groupe)

        If Row_Groupe.id_groupe = 0 Then
            g_DataLayer.Rollback()
            Return False
        End If

        If Not _AppModif.Trace_Add(eSchemaTable.crmd_groupe, Row_Groupe.id_groupe) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If Not _DataGroupe.Update_Detail_groupe(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' The commit's result is returned, so a failed commit also gives False.
        Return g_DataLayer.Commit()
    End Function

    Public Function Update_Detail_Groupe(ByVal ds As dsGroupe0) As Boolean
        Dim Row As dsGroupe0.crmd_groupeRow = ds.crmd_groupe.Rows(0)
        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        If Not f_Rule_Lib_groupe(Row) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' Changes are extracted from ds with the row's existing id before Update_Detail_groupe
        ' writes it.
        If Not _AppModif.Extract_Changes(ds, eSchemaTable.crmd_groupe, Row.id_groupe, "") Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If Not _DataGroupe.Update_Detail_groupe(ds) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    Public Function Remove_Groupe(ByVal p_id_Groupe As Integer) As Boolean
        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' A group still referenced by any company is refused, with the count in ErrorMsg.
        If Not f_Rule_Zero_References(p_id_Groupe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        ' Removal is logical and traced; UnRemove_Groupe reverses it through the matching trace
        ' and data-layer calls.
        If Not _AppModif.Trace_Logical_Remove(eSchemaTable.crmd_groupe, p_id_Groupe) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If Not _DataGroupe.Remove_groupe(p_id_Groupe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    Public Function UnRemove_Groupe(ByVal p_id_Groupe As Integer) As Boolean
        f_Raz_indicateurs()

        g_DataLayer.BeginTransaction()

        ' f_Rule_UnRemove accepts every id, so only the trace and data-layer steps can fail here.
        If Not f_Rule_UnRemove(p_id_Groupe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        If Not _AppModif.Trace_Logical_UnRemove(eSchemaTable.crmd_groupe, p_id_Groupe) Then
            _ErrorMsg = _AppModif.ErrorMsg
            g_DataLayer.Rollback()
            Return False
        End If

        If Not _DataGroupe.UnRemove_groupe(p_id_Groupe) Then
            g_DataLayer.Rollback()
            Return False
        End If

        Return g_DataLayer.Commit()
    End Function

    ' Accès au libellé du groupe --------------------------------------------------------
    Public Function Get_Lib_Groupe(ByVal ds As dsGroupe1, ByVal Id_Groupe As Integer) As String
        Dim Row As dsGroupe1.crmd_groupeRow
        Row = ds.crmd_groupe.FindByid_groupe(Id_Groupe)
        ' An id missing from the list gives an empty string.
        If Row Is Nothing Then
            Return ""
        Else
            Return Row.lib_groupe
        End If

    End Function

    ' Accès aux règles de gestion -----------------------------------------------------------------
    Private Function f_Rule_Lib_groupe(ByVal p_row As dsGroupe0.crmd_groupeRow) As Boolean

        Dim Id_Groupe As Integer = 1
        Dim Index As Integer = 0

        ' A blank name is replaced by a generated one: the counter starts at 1 and grows until
        ' GetId_ByLibelle finds no group with that name (Result_Id 0 or less). If the names
        ' numbered 1 and 2 exist, the row gets the one numbered 3.
        If p_row.lib_groupe.Trim.Length = 0 Then
            While Id_Groupe > 0
                Index += 1
                p_row.lib_groupe = g_Local.GetText("_#0017", "Groupe") & " " & Index.ToString
                ' A failed lookup stops the rule, and the caller rolls back.
                If Not _DataGroupe.GetId_ByLibelle(p_row.lib_groupe) Then Return False
                Id_Groupe = _DataGroupe.Result_Id
            End While
        Else
            If Not _DataGroupe.GetId_ByLibelle(p_row.lib_groupe) Then Return False
            Id_Groupe = _DataGroupe.Result_Id
            ' A match on the row's own id passes, so saving a group without renaming it is
            ' allowed; a different id means the name is already taken.
            If Id_Groupe > 0 And Id_Groupe <> p_row.id_groupe Then
                Me._ErrorMsg = g_Local.GetText("_#0018", "Le groupe %1 existe déjà.", p_row.lib_groupe)
                Return False
            End If
        End If

        ' The soundex is recomputed from the final name, limited by the soundex column's maximum
        ' length.
        p_row.soundex = _oSoundex.CalcSpellingSoundex(p_row.lib_groupe, p_row.crmd_groupeTable.soundexColumn.MaxLength)

        Return True
    End Function

    Private Function f_Rule_Zero_References(ByVal Id_groupe As Integer) As Boolean

        If _DataSociete Is Nothing Then
            _DataSociete = New claDataSociete(Me._Id_env)
        End If

        If Not _DataSociete.Count_ByIdGroupe(Id_groupe) Then
            Return False
        End If

        Dim Nb As Integer = _DataSociete.Result_Count

        ' Zero companies passes; one and several use separate messages, the second including the
        ' count.
        If Nb = 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0019", "Il existe 1 société pour ce groupe.")
            Return False
        ElseIf Nb > 1 Then
            Me._ErrorMsg = g_Local.GetText("_#0020", "Il existe %1 sociétés pour ce groupe.", Nb.ToString)
            Return False
        End If

        Return True
    End Function

    Private Function f_Rule_UnRemove(ByVal Id_groupe As Integer) As Boolean
        Return True
    End Function


End Class
