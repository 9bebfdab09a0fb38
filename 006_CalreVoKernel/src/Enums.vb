' Enumerations of CalreVo.Kernel, written from their callers.

''' <summary>Domaine de cryptage de ClaCryptographie (choix de la clé).</summary>
Public Enum eDomaineCrypto
    client_serveur = 1
End Enum

''' <summary>Dossier où claXmlIniManager cherche son fichier.</summary>
Public Enum eXmlIniLocation
    ThisPath = 0
    ApplicationFolder = 1
    UserFolder = 2
End Enum

''' <summary>Bouton choisi dans frmMsgBox.ShowMsg.</summary>
Public Enum eMsgBoxResult
    Button1 = 1
    Button2 = 2
    Button3 = 3
    Button4 = 4
End Enum

''' <summary>Icône de frmMsgBox : la valeur moins un est l'index de son ImageList1
''' (OK, Information, Exclamation, Warning, Critical).</summary>
Public Enum eMsgBoxIcon
    None = 0
    Question = 3
End Enum

''' <summary>Ajustement de l'impression à la page.</summary>
Public Enum ePrintAdjustment
    Pas_d_ajustement = 0
    Page_unique = 1
    Largeur_de_la_page = 2
End Enum
