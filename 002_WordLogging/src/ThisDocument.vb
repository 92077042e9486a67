''' <summary>
''' The add-in's document object. The host creates it for the open document, and it registers
''' itself as Globals.ThisDocument.
''' </summary>
Public Class ThisDocument

    Public Sub New()
        Globals.ThisDocument = Me
    End Sub

End Class
