''' <summary>
''' Two pause styles, VARIABLE and FIXED, with default values zero and one.
''' </summary>
Public Enum EnumPauseStyle

    VARIABLE
    FIXED

End Enum
