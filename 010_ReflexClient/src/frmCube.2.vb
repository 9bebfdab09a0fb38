Imports VB = Microsoft.VisualBasic

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

End Class
