Option Strict Off
Option Explicit On

''' <summary>
''' Tri de l'arbre des équipes commerciales (frmAdminEquipeCom) : par libellé du noeud, sans tenir
''' compte de la casse.
''' </summary>
Public Class NodeSorter
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim tx As System.Windows.Forms.TreeNode = x
        Dim ty As System.Windows.Forms.TreeNode = y
        Return String.Compare(tx.Text, ty.Text, StringComparison.CurrentCultureIgnoreCase)
    End Function

End Class
