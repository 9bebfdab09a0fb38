Namespace DataModuleEnum
    ''' <summary>
    ''' id_meta_data of a module's meta fields, as Construire_SQL_Liste_Parametrable takes it.
    ''' </summary>
    Public Enum eDataMetaModule
        SOCIETE = 1
    End Enum
End Namespace
