''' <summary>
''' Vertical and horizontal alignment choices, plus a long or short format.
''' </summary>
Public Enum VAlign
    Top
    Middle
    Bottom
End Enum
Public Enum HAlign
    Left
    Middle
    Right
End Enum
Public Enum DateTimePickerFormat
    [Long]
    [Short]
End Enum
