''' <summary>
''' Replay controls: reset, rewind by revision or event, forward by event or revision, full text.
''' </summary>
Public Enum EnumVideoFunctions

    RESET
    REW_REV
    REWIND
    FORWARD
    FWD_REV
    FULL_TEXT

End Enum
