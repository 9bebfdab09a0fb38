' Sorts tree nodes in two groups: nodes whose image index is below 4 come before nodes at 4 or
' above. Within a group, nodes are ordered by the numeric value of their Tag.
Option Explicit On
Option Strict On
Imports System.Collections

Public Class frmCubeMesures_NodeSorter_Dispo
    Implements IComparer

    Const _cIndex_Mesure_Std As Integer = 4


    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim TreeNode_X As TreeNode = CType(x, TreeNode)
        Dim TreeNode_Y As TreeNode = CType(y, TreeNode)

        If ((TreeNode_X.ImageIndex < _cIndex_Mesure_Std) AndAlso (TreeNode_Y.ImageIndex >= _cIndex_Mesure_Std)) Then
            Return (-1)
        End If


        If ((TreeNode_X.ImageIndex >= _cIndex_Mesure_Std) AndAlso (TreeNode_Y.ImageIndex < _cIndex_Mesure_Std)) Then
            Return (1)
        End If

        ' Val reads the leading number of the Tag text, so tags "10" and "9" sort as 9 before 10.
        Return Val(TreeNode_X.Tag).CompareTo(Val(TreeNode_Y.Tag))
    End Function
End Class
