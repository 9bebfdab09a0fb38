' Sorts tree nodes into two blocks, those with ImageIndex below 4 first and those at 4 or above
' after, and within a block orders them by the number Val reads from each Tag.
Option Strict Off
Option Explicit On 

Imports System.Collections

Public Class frmCubeMajAvanceGroupe_NodeSorter
    Implements System.Collections.IComparer
    'Gère le tri entre les Groupes_trav et les Mesures

    Private Const _cIndex_Mesure_Std As Integer = 4

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim tx As System.Windows.Forms.TreeNode
        Dim ty As System.Windows.Forms.TreeNode

        ' This implicit conversion fails for any argument that is not a TreeNode.
        tx = x
        ty = y

        If tx.ImageIndex < _cIndex_Mesure_Std AndAlso ty.ImageIndex >= _cIndex_Mesure_Std Then
            Return -1
        End If

        ' Nodes in the same block fall through to the Tag comparison, which is numeric, so a Tag
        ' of "10" sorts after "9".
        If tx.ImageIndex >= _cIndex_Mesure_Std AndAlso ty.ImageIndex < _cIndex_Mesure_Std Then
            Return 1
        End If

        'Renvoi le résultat du tri
        Return Val(tx.Tag).CompareTo(Val(ty.Tag))
    End Function
End Class
