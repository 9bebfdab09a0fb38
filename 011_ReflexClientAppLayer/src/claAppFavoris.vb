' Maintains the user's list of favourites and marks favourite rows in company, contact and group
' datasets. The favourites dataset is keyed by table id and record id. Switch_Favori edits it in
' memory, Update_Liste_Favoris saves it, and the Set_Column_Favori overloads copy it onto other
' datasets as a favori flag.
Imports ReflexClient.StorageArea

Public Class claAppFavoris

    Private _DataFavoris As DataLayer.ClaDataFavoris
    Private _Id_env As Integer
    Private _Id_user As Integer

    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)
        _Id_env = p_Id_env
        _Id_user = p_Id_user
        _DataFavoris = New DataLayer.ClaDataFavoris(p_Id_user)
    End Sub

    Public Sub Fill_Liste_Favoris(ByVal ds As dsFavoris1)

        ' Clears the dataset before the fill, so entries from an earlier read do not remain.
        ds.Clear()
        _DataFavoris.Fill_Liste_Favoris(ds)

    End Sub

    Public Function Update_Liste_Favoris(ByVal ds As dsFavoris1) As Boolean

        If _DataFavoris.Update_Liste_Favoris(ds) = False Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Sets favori to True on company rows whose id appears among the favourites for the company
    ''' table; unlisted rows keep their current flag. AcceptChanges then clears the row states, so
    ''' the flag is not counted as a pending edit.
    ''' </summary>
    Public Sub Set_Column_Favori(ByVal ds As dsSociete1, ByVal dsfav As dsFavoris1)
        If ds Is Nothing Or dsfav Is Nothing Then Exit Sub

        Dim drFav As dsFavoris1.crmc_favorisRow
        Dim drSoc As dsSociete1.crmd_societeRow

        For Each drFav In dsfav.crmc_favoris.Rows
            If drFav.id_table = eSchemaTable.crmd_societe Then
                drSoc = ds.crmd_societe.FindByid_societe(drFav.id_favori)
                If drSoc IsNot Nothing Then
                    drSoc.favori = True
                End If
            End If
        Next

        ds.AcceptChanges()

    End Sub

    Public Sub Set_Column_Favori_BrowsingList(ByVal ds As dsSociete1, ByVal dsfav As dsFavoris1)
        If ds Is Nothing Or dsfav Is Nothing Then Exit Sub

        Dim drSoc As dsSociete1.crmd_societeRow

        For Each drSoc In ds.crmd_societe.Rows
            ' Unlike Set_Column_Favori, every row is set to True or False by looking up the key
            ' (table id, company id). Rows.Contains with a key array needs crmc_favoris to have
            ' that primary key.
            drSoc.favori = dsfav.crmc_favoris.Rows.Contains(New Object() {eSchemaTable.crmd_societe, drSoc.id_societe})
        Next

        ds.AcceptChanges()

    End Sub

    Public Sub Set_Column_Favori(ByVal ds As dsContact1, ByVal dsfav As dsFavoris1)
        If ds Is Nothing Or dsfav Is Nothing Then Exit Sub

        Dim drFav As dsFavoris1.crmc_favorisRow
        Dim drCont As dsContact1.crmd_contactRow

        For Each drFav In dsfav.crmc_favoris.Rows
            ' Only favourites of the contact table are matched; the group overload below does the
            ' same for crmd_groupe.
            If drFav.id_table = eSchemaTable.crmd_contact Then
                drCont = ds.crmd_contact.FindByid_contact(drFav.id_favori)
                If drCont IsNot Nothing Then
                    drCont.favori = True
                End If
            End If
        Next

        ds.AcceptChanges()

    End Sub

    Public Sub Set_Column_Favori(ByVal ds As dsGroupe1, ByVal dsfav As dsFavoris1)
        If ds Is Nothing Or dsfav Is Nothing Then Exit Sub

        Dim drFav As dsFavoris1.crmc_favorisRow
        Dim drGroup As dsGroupe1.crmd_groupeRow

        For Each drFav In dsfav.crmc_favoris.Rows
            If drFav.id_table = eSchemaTable.crmd_groupe Then
                drGroup = ds.crmd_groupe.FindByid_groupe(drFav.id_favori)
                If drGroup IsNot Nothing Then
                    drGroup.favori = True
                End If
            End If
        Next

        ds.AcceptChanges()

    End Sub

    ''' <summary>
    ''' When Value is True, adds the (id_table, id_favori) pair only if it is absent, so no
    ''' duplicate is created. When Value is False, deletes the matching row if there is one. The
    ''' changes stay pending in ds until Update_Liste_Favoris saves them.
    ''' </summary>
    Public Sub Switch_Favori(ByVal ds As dsFavoris1, ByVal id_table As Integer, ByVal id_favori As Integer, ByVal Value As Boolean)

        Dim drFav As dsFavoris1.crmc_favorisRow

        If Value = True Then
            If ds.crmc_favoris.Rows.Contains(New Object() {id_table, id_favori}) = False Then
                drFav = ds.crmc_favoris.Newcrmc_favorisRow
                drFav.id_table = id_table
                drFav.id_favori = id_favori
                ds.crmc_favoris.Addcrmc_favorisRow(drFav)
            End If
        Else
            drFav = ds.crmc_favoris.FindByid_tableid_favori(id_table, id_favori)
            If Not (drFav Is Nothing) Then
                drFav.Delete()
            End If
        End If

    End Sub

End Class
