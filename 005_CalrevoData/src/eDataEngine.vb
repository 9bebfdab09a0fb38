''' <summary>
''' Database engines a caller can target, numbered 0 upward in listed order.
''' </summary>
Public Enum eDataEngine
    SQLServer
    Access
    Oracle
    InformixServer
    MySQL
    Firebird
    OracleODP11
    Generic
End Enum
