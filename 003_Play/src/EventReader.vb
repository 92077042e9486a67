Imports System.Xml

''' <summary>
''' Reads the change log: one row per event, the element name in column 0 and the values in the
''' column order of AbstractCppReaderAdapter.eventIndexes, an empty string where the event has none.
''' </summary>
Public Class EventReader

    Private doc As XmlDocument
    Private errorMessage As String = String.Empty

    ''' <summary>Loads fileName; throws, and keeps the reason for getErrorMessage, if it can't.</summary>
    Public Sub read(ByVal fileName As String)
        doc = Load(fileName, errorMessage)
    End Sub

    Public Function getErrorMessage() As String
        Return errorMessage
    End Function

    Public Function getInputEvents() As IList(Of IList(Of String))
        Dim rows As IList(Of IList(Of String)) = New List(Of IList(Of String))
        For Each node As XmlNode In doc.SelectSingleNode(My.Resources.Session).ChildNodes
            Dim row As IList(Of String) = Values(node, AbstractCppReaderAdapter.eventIndexes, String.Empty)
            row(0) = node.Name
            rows.Add(row)
        Next
        Return rows
    End Function

    ''' <summary>
    ''' Loads an XML file. On failure the reason goes into errorMessage and the exception is
    ''' rethrown.
    ''' </summary>
    Friend Shared Function Load(ByVal fileName As String, ByRef errorMessage As String) As XmlDocument
        Dim xmlDoc As New XmlDocument
        Try
            xmlDoc.Load(fileName)
        Catch ex As Exception
            errorMessage = ex.Message
            Throw
        End Try
        Return xmlDoc
    End Function

    ''' <summary>
    ''' The inner text of the node that each key (an XPath) selects under node, in key order, or
    ''' missing where the file has none.
    ''' </summary>
    Friend Shared Function Values(ByVal node As XmlNode, ByVal keys As IList(Of String), ByVal missing As String) As IList(Of String)
        Dim row As IList(Of String) = New List(Of String)
        For Each key As String In keys
            Dim valueNode As XmlNode = node.SelectSingleNode(key)
            If valueNode IsNot Nothing Then
                row.Add(valueNode.InnerText)
            Else
                row.Add(missing)
            End If
        Next
        Return row
    End Function

End Class
