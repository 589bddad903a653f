''' <summary>
''' Enumerations for button roles, tab grouping and levels, and control search keys.
''' </summary>
Public Enum ButtonType
    Save
    Delete
End Enum
Public Enum TabGroup
    None
End Enum
Public Enum TabLevel
    None
End Enum
Public Enum CtrlSearchBy
    ColumnName
    Name
    Tag
End Enum
