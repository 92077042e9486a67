''' <summary> <see cref="Selection"/> represents a highlighted area of text, and has all properties of inputlog-Events </summary>
Public Class Selection
	Inherits InputEvent

	Public Sub New(ByVal startTime As Long, _
				   ByVal documentLength As Long, _
				   ByVal rangeLength As Integer, _
				   ByVal cursorPosition As Long, _
				   ByVal content As String, _
				   ByVal formattedText As String)
		' Passes every argument through unchanged; a selection differs from its base only by type.
		MyBase.New(startTime, documentLength, rangeLength, cursorPosition, content, formattedText)
	End Sub
End Class
