''' <summary>
''' Checks that the first ThisDocument becomes Globals.ThisDocument, and that a second construction
''' throws NotSupportedException and leaves the first registered.
''' </summary>
Public Class ThisDocumentTests

    <Fact>
    Public Sub TheFirstDocumentIsRegisteredAndASecondIsRefused()
        Dim first As New WordLogging.ThisDocument()
        Assert.Same(first, WordLogging.Globals.ThisDocument)
        Assert.Throws(Of NotSupportedException)(Function() New WordLogging.ThisDocument())
        Assert.Same(first, WordLogging.Globals.ThisDocument)
    End Sub

End Class
