''' <summary>
''' Retour des lectures de fiche : lue, absente, ou erreur d'accès aux données.
''' </summary>
Public Enum eAppRetour As Byte
    AppOk = 0
    AppNoData = 1
    errAccesDonnees = 2
End Enum

''' <summary>
''' Type d'un champ de meta-données (crmp_meta_champ.type_champ).
''' </summary>
Public Enum eMetaTypeChamp As Byte
    TEXTE = 0
    ENTIER = 1
    [DECIMAL] = 2
    JOUR_HEURE = 3
    JOUR = 4
    BOOLEEN = 5
    LISTE = 6
End Enum

''' <summary>
''' Etat d'une action (crmd_action.id_etat_action), dans l'ordre des libellés du cache : les
''' deux premiers sont ouverts, les deux derniers clos.
''' </summary>
Public Enum eEtatAction As Byte
    à_effectuer_ou_en_cours = 0
    Commencé = 1
    Annulé = 2
    Effectué = 3
End Enum

''' <summary>
''' Identifiants de colonnes de crmd_societe (id_column du schéma) tracés hors de la fiche.
''' </summary>
Public Enum eLibSocieteInfo As Byte
    cod_societe_erp = 1
    type_relation = 20
End Enum

''' <summary>
''' Axe d'une colonne du schéma de cube (dtCubeChamp.Cube_Axis) : non affichée, catégorie en
''' ligne, mesure, ou axe temporel.
''' </summary>
Public Enum eCubeAxe As Short
    eUndefined = 0
    eLigneVariable = 1
    eMesure = 2
    eAxeTemporel = 3
End Enum
