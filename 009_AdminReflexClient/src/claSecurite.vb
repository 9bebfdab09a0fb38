''' <summary>
''' Objet sécurité de l'administration du serveur (champ _Securite de frmAdminServeur) ; aucun
''' membre n'en est appelé.
''' </summary>
Public Class claSecurite
End Class
