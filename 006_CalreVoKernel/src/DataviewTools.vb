Imports System.Data

Public Class DataviewTools

    ''' <summary>
    ''' Scans the view in its current sort and filter order. Returns the position of the first
    ''' row equal to p_Chaine, ignoring case. The result is an index in the view, not in the
    ''' table.
    ''' </summary>
    Public Shared Function Find_Exactly(ByRef p_DataView As DataView, ByVal p_Column As String, ByVal p_Chaine As String) As Integer
        'Trouve "exactement" l'occurence dans la colonne p_Column d'un DataView
        'Retourne l'indice de l'enregistrement trouve, -1 sinon
        'Le tri sur la colonne est obligatoire
        Dim l_Compare As Integer
        Dim l_Idx As Integer = -1 ' - 1 => Non Trouve
        Dim l_Idx_Ret As Integer = -1

        If p_DataView.Count = 0 Then : Return -1 : End If

        For Each l_DataRowView As DataRowView In p_DataView
            l_Idx = l_Idx + 1
            l_Compare = String.Compare(If(IsDBNull(l_DataRowView.Item(p_Column)), Nothing, CType(l_DataRowView.Item(p_Column), String)), p_Chaine, True)
            If l_Compare = 0 Then
                l_Idx_Ret = l_Idx
                Exit For
            End If
        Next

        Return l_Idx_Ret
    End Function

    ''' <summary>
    ''' Relies on the sort, because the scan stops at the first row greater than p_Chaine. With
    ''' rows "ABC", "ABD", "XYZ", the search "AB" gives 0 (a prefix match) and "ABE" gives 1,
    ''' the last smaller row.
    ''' </summary>
    Public Shared Function Find_Approx(ByRef p_DataView As DataView, ByVal p_Column As String, ByVal p_Chaine As String) As Integer
        'Trouve "approximativement" l'occurence dans la colonne p_Column d'un DataView
        'On cherche toutes les occurences suivantes dont les n-1 premieres lettres sont identiques
        'Le tri sur la colonne est obligatoire

        'Retourne l'indice du 1er enregistrement superieur

        Dim l_Compare As Integer
        Dim l_Idx As Integer = -1 ' - 1 => Non Trouve

        ' Starts at 0, so a first row that is already greater and not a prefix match gives 0,
        ' not -1.
        Dim l_Idx_Ret As Integer = 0
        If p_DataView.Count = 0 Then : Return -1 : End If

        For Each l_DataRowView As DataRowView In p_DataView
            l_Idx = l_Idx + 1
            l_Compare = String.Compare(If(IsDBNull(l_DataRowView.Item(p_Column)), Nothing, CType(l_DataRowView.Item(p_Column), String)), p_Chaine, True)

            If l_Compare = 0 Then
                'La valeur est egale
                l_Idx_Ret = l_Idx
                Exit For
            ElseIf l_Compare > 0 Then
                'La valeur du DataTable > Chaine recherchee : Chaine partielle trouvee ?
                If l_DataRowView(p_Column).ToString.ToUpper.StartsWith(p_Chaine.ToUpper) Then
                    l_Idx_Ret = l_Idx
                End If
                Exit For
            Else
                'La valeur du DataTable < Chaine recherchee : continuer la recherche
                l_Idx_Ret = l_Idx
            End If
        Next

        Return l_Idx_Ret

    End Function


End Class
