''' <summary>
''' Implicitly numbered 0 to 6, so member order fixes the values.
''' </summary>
Public Enum eDataProvider
    SQLServer
    OLEdb
    ODBC
    Oracle
    Informix
    MySQL
    Firebird
End Enum
