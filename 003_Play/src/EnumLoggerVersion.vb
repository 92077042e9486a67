''' <summary>
''' Three logger versions, Minimal, Plus and Full, numbered zero to two.
''' </summary>
Public Enum EnumLoggerVersion

    Minimal
    Plus
    Full

End Enum
