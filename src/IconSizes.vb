''' <summary>
''' Lists two icon sizes, 32 by 32 and 16 by 16 pixels.
''' </summary>
Public Enum IconSizes
    Large32x32
    Small16x16
End Enum
