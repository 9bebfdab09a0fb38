Partial Class frmDetailGroupe
    Inherits System.Windows.Forms.Form

End Class
