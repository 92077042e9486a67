' Keeps one XML document per read for the formatting of its input events. The first formatting is
' parsed whole; each later one replaces the last child of the document's third top-level node and
' is returned as it is. OnReadStart clears the document, and invalid XML or a missing node stops
' the read with InvalidDataException.
Imports System
Imports System.Windows.Forms
Imports System.Xml
Imports System.IO

Public Class FullReader
    Inherits AbstractReader

    Dim formattedTextDoc As XmlDocument

    Protected Overrides Sub OnReadStart()
        formattedTextDoc = Nothing
    End Sub

    Protected Overrides Sub OnReadInputEvent()
    End Sub

    Protected Overrides Function ParseFormatting(ByVal formatting As String, ByVal content As String) As String

        If IsNothing(formattedTextDoc) Then
            formattedTextDoc = New XmlDocument()

            Try
                formattedTextDoc.LoadXml(formatting.Trim.Replace(Environment.NewLine, ""))
            Catch ex As XmlException
                Throw New InvalidDataException("Invalid formatting for Word logger version 2.5 Full: " + formatting, ex)
            End Try
            Return formattedTextDoc.OuterXml

        Else
            Try
                ' The replacement works on the text, swapping every copy of that child's markup
                ' and then parsing again; ChildNodes(2) is the third node, counting from zero.
                formattedTextDoc.LoadXml(formattedTextDoc.OuterXml.Replace(formattedTextDoc.ChildNodes(2).LastChild.OuterXml, formatting.Trim))
            Catch ex As NullReferenceException
                Throw New InvalidDataException("Invalid formatting for WordLogger Version 2.5 Full; expected node /w:wordDocument/w:body wasn't last child of 2nd node in leading event formatting wasn't last child of 2nd node", ex)
            Catch ex As System.Xml.XmlException
                Throw New InvalidDataException("Invalid formatting for WordLogger Version 2.5 Full: " + formatting, ex)
            End Try

            Return formatting
        End If
    End Function
End Class
