''' <summary>
''' Fenêtre de démarrage de l'administration : frmMainAdmin la masque et l'oublie une fois
''' configuré. Aucun membre propre n'est appelé.
''' </summary>
Public NotInheritable Class frmDemarrage
    Inherits System.Windows.Forms.Form
End Class
