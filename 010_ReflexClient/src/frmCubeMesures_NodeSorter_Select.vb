' Sorts tree nodes only by the numeric value of their Tag, with no grouping by image index.
Option Explicit On
Option Strict On
Imports System.Collections

Public Class frmCubeMesures_NodeSorter_Select
    Implements IComparer

    Const _cIndex_Mesure_Std As Integer = 4


    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim TreeNode_X As TreeNode = CType(x, TreeNode)
        Dim TreeNode_Y As TreeNode = CType(y, TreeNode)

        ' Val gives 0 for a Tag without leading digits, so such nodes sort as zero.
        Return Val(TreeNode_X.Tag).CompareTo(Val(TreeNode_Y.Tag))
    End Function

End Class
