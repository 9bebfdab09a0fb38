Partial Public Class frmDetailOpport
    Inherits System.Windows.Forms.Form
#Region " Code généré par le Concepteur Windows Form "

#End Region

End Class
