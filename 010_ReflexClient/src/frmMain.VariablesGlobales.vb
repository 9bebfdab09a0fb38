Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declaration des variables globales"

#End Region

End Class
