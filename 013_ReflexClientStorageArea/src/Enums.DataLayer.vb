''' <summary>
''' Base reached by a data layer call. claDataServeur indexes its registry commands with the value
''' itself, so cnxServeur stays 0 and cnxCliente 1. The synchronisation's mobile base and the sync
''' lock live on the server; the local base is the client.
''' </summary>
Public Enum eConnexion
    cnxServeur = 0
    cnxCliente = 1
End Enum

''' <summary>
''' What a list or cube query builder does with the SQL it builds: Aucune (0) is a plain load with
''' no simulation; renvoyer_Enregistrements fills the DataSet; renvoyer_Count runs the count query,
''' which also tests the syntax; RequeteCube_SeulementAfficherRequete only builds the text into
''' Result_Request; RequeteCube_SommerMesureTrouveeRequisCube sums the measure under test.
''' </summary>
Public Enum eDemandeRequeteSQL
    Aucune = 0
    renvoyer_Enregistrements
    renvoyer_Count
    RequeteCube_SeulementAfficherRequete
    RequeteCube_SommerMesureTrouveeRequisCube
    SelectPageSuivante
End Enum

''' <summary>
''' ERP parameter whose label Get_Libelle_Parametre reads, in the order of the cube update form.
''' </summary>
Public Enum eParametreERP
    Devise
    FamilleStatistique1
    FamilleStatistique2
    FamilleStatistique3
    FamilleStatistique4
    ParamEnteteCommande
    ParamEnteteCommandeAch
    ParamFactureEntete1
    ParamFactureEntete2
    ParamFactureEntete3
    ParamDevisEntete1
    ParamDevisEntete2
    ParamDevisEntete3
End Enum

''' <summary>
''' Record an action list belongs to; claDataAction picks its key column and list query from it.
''' aucun builds no list adapter.
''' </summary>
Public Enum eSchemaContexteAction
    aucun = 0
    outsider
    groupe
    societe
    etablissement
    contact
    opportunite
    utilisateur
End Enum

''' <summary>
''' Display style of a cube category (dsCubeSchema Cube_CatStyle): a code shown through its label
''' table, a number, a boolean, a date or a free text.
''' </summary>
Public Enum eCubeCatStyle As Short
    Categorie_Table_Libelle = 0
    Category_Boolean = 1
    Categorie_Nombre = 2
    eDate
    eTexte
End Enum
