' Turns the formatting of the first input event in each read into serialized XML and passes all
' later formatting through unchanged. OnReadStart clears the cached document, so the next read
' parses its first formatting again.
Imports System
Imports System.Windows.Forms
Imports System.Xml

Public Class FullCppReaderAdapter
    Inherits AbstractCppReaderAdapter

    Dim formattedTextDoc As XmlDocument

    Protected Overrides Sub OnReadStart()
        formattedTextDoc = Nothing
    End Sub

    Protected Overrides Sub OnReadInputEvent()
    End Sub

    Protected Overrides Function ParseFormatting(ByVal formatting As String, ByVal content As String) As String
        ' Only the first call after OnReadStart parses.
        If IsNothing(formattedTextDoc) Then
            formattedTextDoc = New XmlDocument()

            Try
                'This is just to convert WordLogger XML into W3C XML (no difference).
                formattedTextDoc.LoadXml(formatting.Trim.Replace(Environment.NewLine, ""))
            Catch ex As XmlException
                ' The document stays set after a failed load, so later calls return their input
                ' unchanged as well.
                Return formatting
            End Try
            Return formattedTextDoc.OuterXml
        End If
        Return formatting
    End Function
End Class
