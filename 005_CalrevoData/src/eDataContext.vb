''' <summary>
''' UserMode is 0, the default of an unset field.
''' </summary>
Public Enum eDataContext
    UserMode = 0
    PrileZa = 1
End Enum
