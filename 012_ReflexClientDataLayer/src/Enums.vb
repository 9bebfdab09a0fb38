''' <summary>
''' Style of a list column (dsListeConfig id_Style) as claAppMemoFiltre sets it for meta fields;
''' Construire_SQL_Liste_Parametrable casts the meta values from it.
''' </summary>
Public Enum eStyleColonne
    cTextePerso = 0
    cNombreEntier
    cNombrePersoDec
    [cDate]
    cDateTime
    cBoolean
End Enum

Namespace DataModuleEnum
    ''' <summary>
    ''' id_meta_data of a module's meta fields, as Construire_SQL_Liste_Parametrable takes it.
    ''' </summary>
    Public Enum eDataMetaModule
        SOCIETE = 1
    End Enum
End Namespace
