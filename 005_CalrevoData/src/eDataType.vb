''' <summary>
''' Provider-neutral column types; claSQLConnection.SQLDataType converts each to a SqlDbType.
''' </summary>
Public Enum eDataType

    [String]
    [Date]
    [Boolean]
    [Tinyint]
    [Smallint]
    [Integer]
    [Bigint]
    [Decimal]
    [Double]
    [Text]
    [Binary]
    [Time]

End Enum
