' For a user who leads a sales team, collects into the user profile the ids of the commercials of
' that team and of every team below it, and the ids of the users linked to those commercials. The
' three reference tables are loaded in full, walked in memory, then released. Commercials are
' collected before users, because the user pass looks them up.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer

Public Class claAppPrivilege

    Private _oBag As claBag
    Private _Id_Env As Integer = 0
    Private _ds_ListeEquipeCom As dsEquipeCom0
    Private _ds_ListeCommercial As dsCommercial0
    Private _ds_ListeUser As dsUser0

    Public Sub New(ByRef p_obag As claBag)
        _oBag = p_obag
        _Id_Env = p_obag.UserProfile.Id_Env
    End Sub

    Public Sub Charger_Listes_Commerciaux_Profile()

        ' Both lists are replaced on every call, so a user with no supervised team (id 0 or less)
        ' ends with two empty lists.
        _oBag.UserProfile.TabEquipeCom = New ArrayList
        _oBag.UserProfile.TabEquipeUser = New ArrayList

        'Initialisation des listes de commerciaux et de users
        If _oBag.UserProfile.Id_EquipeComEncadree > 0 Then

            f_Charger_Liste_Commercial_Equipe()

        End If

    End Sub

    Private Sub f_Charger_Liste_Commercial_Equipe()
        Dim l_dataGene As New claDataGenerique(_Id_Env)

        'collecte de la liste par rapport à l'équipe sélectionnée
        'Listes des commerciaux et des user
        _ds_ListeEquipeCom = New dsEquipeCom0
        l_dataGene.Initialiser_Adapter_Liste(_ds_ListeEquipeCom, "crmp_equipecom")
        ' If any table fails to load, the method stops without a message and the profile lists
        ' stay empty.
        If l_dataGene.Fill_Liste(_ds_ListeEquipeCom) = False Then
            Exit Sub
        End If

        _ds_ListeCommercial = New dsCommercial0
        l_dataGene.Initialiser_Adapter_Liste(_ds_ListeCommercial, "crmp_commercial")
        If l_dataGene.Fill_Liste(_ds_ListeCommercial) = False Then
            Exit Sub
        End If

        _ds_ListeUser = New dsUser0
        l_dataGene.Initialiser_Adapter_Liste(_ds_ListeUser, "crmp_user")
        If l_dataGene.Fill_Liste(_ds_ListeUser) = False Then
            Exit Sub
        End If

        Me.f_Collecter_Commerciaux_Equipe(_oBag.UserProfile.Id_EquipeComEncadree)
        Me.f_Collecter_Users_Equipe()

        'Libération mémoire
        _ds_ListeEquipeCom = Nothing
        _ds_ListeCommercial = Nothing
        _ds_ListeUser = Nothing

    End Sub

    Private Sub f_Collecter_Commerciaux_Equipe(ByVal p_id_equipecom As Integer)

        For Each l_Row_Commerciaux As dsCommercial0.crmp_commercialRow In _ds_ListeCommercial.crmp_commercial.Rows

            If l_Row_Commerciaux.id_equipecom = p_id_equipecom Then

                _oBag.UserProfile.TabEquipeCom.Add(l_Row_Commerciaux.id_commercial)

            End If

        Next

        'rechercher toutes les équipes fils
        For Each l_Row_equipecom As dsEquipeCom0.crmp_equipecomRow In _ds_ListeEquipeCom.crmp_equipecom.Rows

            ' Teams whose id_equipecom_rat equals the current team are walked recursively; for
            ' example, team 1 with child 3 and grandchild 7 yields the commercials of 1, 3 and 7.
            If l_Row_equipecom.id_equipecom_rat = p_id_equipecom Then
                Me.f_Collecter_Commerciaux_Equipe(l_Row_equipecom.id_equipecom)
            End If

        Next

    End Sub

    Private Sub f_Collecter_Users_Equipe()
        For Each l_Row_User As dsUser0.crmp_userRow In _ds_ListeUser.crmp_user.Rows

            ' Users with id_commercial 0 or less are skipped; the others are kept when their
            ' commercial is already in TabEquipeCom.
            If l_Row_User.id_commercial > 0 AndAlso _oBag.UserProfile.TabEquipeCom.Contains(l_Row_User.id_commercial) Then
                _oBag.UserProfile.TabEquipeUser.Add(l_Row_User.id_user)
            End If

        Next
    End Sub

End Class
