''' <summary>
''' Client library families for reaching a database, numbered 0 upward in order.
''' </summary>
Public Enum eDataProvider
    SqlClient
    OLEdb
    ODBC
    OracleClient
    InformixClient
    MySqlClient
    Firebird
End Enum
