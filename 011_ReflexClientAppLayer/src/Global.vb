Imports CalreVo.Kernel
Imports ReflexClient.DataLayer

Namespace Global

    ''' <summary>
    ''' Objets communs à la couche applicative, dans l'espace de noms racine : les classes les
    ''' appellent aussi Global.g_DataLayer ou [Global].g_Local. ClaAppLayer crée g_DataLayer à
    ''' chaque connexion.
    ''' </summary>
    Friend Module [Global]

        Friend g_Local As New ClaLocalisation("ReflexClient.AppLayer")
        Friend g_DataLayer As ClaDataLayer

    End Module

End Namespace
