''' <summary>
''' None is 0, the default of an unset field.
''' </summary>
Public Enum eDataContext
    None = 0
    PrileZa = 1
End Enum
