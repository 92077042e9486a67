''' <summary>
''' An InputEvent subtype that adds nothing and passes all six constructor values unchanged to the
''' base class.
''' </summary>
Public Class DocumentChange
    Inherits InputEvent

    Public Sub New(ByVal startTime As Long, ByVal documentLength As Long, ByVal rangeLength As Integer, ByVal cursorPosition As Long, ByVal content As String, ByVal formattedText As String)
        MyBase.New(startTime, documentLength, rangeLength, cursorPosition, content, formattedText)
    End Sub
End Class
