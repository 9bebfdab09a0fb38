' Enumerations of the CalreVo.Controls library: one member for each thing the forms name.

''' <summary>Type of the data held in a VSTextBox (BoxText).</summary>
Public Enum eTextBoxDataType
    Text = 0
    Numeric = 1
    [Integer] = 2
End Enum

''' <summary>How a numeric box or column shows the value zero.</summary>
Public Enum eTextBoxZero
    Afficher_0_comme_une_valeur = 0
    Display_EmptyString = 1
End Enum

''' <summary>Type of a grid column (VSDataGridTextBoxColumn).</summary>
Public Enum eTextBoxColumnType
    Text = 0
    Numeric = 1
    [Integer] = 2
    DateOnly = 3
    DateTime = 4
    [Boolean] = 5
    TypeImage = 6
    DropDownList = 7
End Enum

''' <summary>Type of the data held in a VSDateTimeBox.</summary>
Public Enum eDateTimeBoxDataType
    DateOnly = 0
    DateTime = 1
End Enum

''' <summary>State of the grid row being drawn, given to the CellFormat handlers.</summary>
Public Enum eDataGridRowState
    Normal = 0
    Selected = 1
End Enum

''' <summary>How a VSFilterTextBox writes its filter.</summary>
Public Enum eFilterTextBoxEngine
    Standard = 0    ' DataView.RowFilter syntax
    SqlEngine = 1   ' SQL syntax (dates between quotes, % wildcards)
End Enum

''' <summary>Type of the column a VSFilterTextBox filters.</summary>
Public Enum eFilterTextBoxColumnType
    Text = 0
    Numeric = 1
    [Integer] = 2
    DateOnly = 3
    [Boolean] = 4
    Color = 5
    Other = 6
    strCustom = 7
    RefUsualField = 8
    RefUsualBit = 9
    RefLookup = 10
    RefTemporal = 11
End Enum

''' <summary>Look of a VSTabControl.</summary>
Public Enum VSTabControlStyle
    Outlook = 0
End Enum
