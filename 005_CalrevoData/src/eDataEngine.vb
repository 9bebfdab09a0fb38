''' <summary>
''' There are no explicit values, so reordering the members renumbers them from 0.
''' </summary>
Public Enum eDataEngine
    SQLServer
    Access
    Oracle
    Informix
    MySQL
    Firebird
End Enum
