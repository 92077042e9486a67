''' <summary>
''' Keys for the statistics tables: character counts, cursor position and pause size.
''' </summary>
Public Enum EnumStatistics

    TotalCharCount
    PresentCharCount
    CursorPositionAfterEvent
    PauseSize

End Enum
