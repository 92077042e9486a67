''' <summary>
''' Kinds of replay change that observers receive through NotifyChange, from reset to full text.
''' </summary>
Public Enum EnumTypeEvent

    RESET
    PREVIOUS_REVISION
    PREVIOUS_EVENT
    NEXT_EVENT
    NEXT_REVISION
    FULL_TEXT

End Enum
