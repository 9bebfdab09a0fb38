#Region " Mode de saisie "

''' <resume>
''' Mode de saisie
''' </resume>
Public Enum eModeSaisie As Integer
	Consultation = 0
	Creation = 1
	Modification = 2
	Abandon = 3
	Inactive = 4
End Enum

#End Region

#Region " Liste des largeurs dans la base de données "

''' <resume>
''' Liste des largeurs définis dans POTL9999
''' </resume>
''' <remarks>Largeurs en pixels</remarks>
Public Enum eLargeurCol As Short
	DateSansHeure = 80
	''' <summary>
	''' Shares the value 80 with DateSansHeure, so converting 80 back to a name may return
	''' either.
	''' </summary>
	LibUser = 80
End Enum

#End Region

#Region " Liste des notes (frmMain) "

''' <resume>
''' Colonnes de la grille des notes, dans l'ordre où ListeNotes_InitGrille les crée
''' </resume>
Public Enum eModLstNote As Integer
	date_creation = 0
	id_user_creation = 1
	date_modif = 2
	id_user_modif = 3
	id_table = 4
	id_objet_concerne = 5
	premiere_ligne = 6
	id_pj = 7
	id_categorie = 8
	id_memo = 9
	id_cle_table = 10
End Enum

''' <resume>
''' Index des images de ima_TypeObjet, dans l'ordre où Formulaire_Charger_Images les ajoute
''' </resume>
Public Enum eImageType As Integer
	ACT = 0
	OP = 1
	HQ = 2
	CTC = 3
	ET = 4
	GRP = 5
	PJ = 6
End Enum

''' <resume>
''' Clés des images de ima_TypeObjet
''' </resume>
Public Enum enuTYPEOBJ As Integer
	ACTION = 0
	OPPORTUNITE = 1
	SOCIETE = 2
	CONTACT = 3
	ETABLIS = 4
	GROUPE = 5
End Enum

#End Region

Namespace Globals

	''' <resume>
	''' Portée de la recherche des notes (combo cbo_VoirListeNotes, colonne id en Byte)
	''' </resume>
	Public Enum eChercheNotes As Byte
		Toutes = 0
		Equipe = 1
		Concerne = 2
		Mes = 3
	End Enum

End Namespace

Namespace VI

	''' <resume>
	''' Clés des critères des vues, enregistrés par Formulaire_Sauver_Etat et relus par Formulaire_Restaurer_Etat
	''' </resume>
	Public NotInheritable Class Signet
		Public Const Signet_000 As String = "Signet_000"
		Public Const Signet_001 As String = "Signet_001"
		Public Const Signet_002 As String = "Signet_002"
		Public Const Signet_003 As String = "Signet_003"
		Public Const Signet_004 As String = "Signet_004"
		Public Const Signet_005 As String = "Signet_005"
		Public Const Signet_006 As String = "Signet_006"
	End Class

End Namespace

Namespace eNavigation

	''' <resume>
	''' Capacité de la navigation d'une fiche : UNIQUE pour une fiche ouverte seule, hors d'une liste
	''' </resume>
	Public Enum ePosition As Integer
		UNIQUE = 1
	End Enum

End Namespace

#Region " Fiches et cubes "

''' <resume>
''' Vues de la liste des actions d'une opportunité (id de la combo cbo_VoirAction)
''' </resume>
Public Enum eAction As Byte
	Toutes = 0
	Equipe = 1
	Siennes = 2
End Enum

''' <resume>
''' Mode d'exécution du cube : Classique (sous-totaux par niveau) ou Kiosk (totaux cumulés)
''' </resume>
Public Enum eExecType As Integer
	Classique = 0
	Kiosk = 1
End Enum

#End Region
