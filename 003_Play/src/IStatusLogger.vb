''' <summary>
''' Receives progress text, for example during IReader.Read.
''' </summary>
Public Interface IStatusLogger

    Sub Log(ByVal message As String)

End Interface
