Imports System.Xml

''' <summary>
''' What EventReader, RevisionReader and FragmentReader share: reading one XML log file, and its
''' rows as the values of XPath keys.
''' </summary>
Public MustInherit Class LogFileReader

    Protected doc As XmlDocument
    Private errorMessage As String = String.Empty

    ''' <summary>Loads fileName; throws, and keeps the reason for getErrorMessage, if it can't.</summary>
    Public Sub read(ByVal fileName As String)
        doc = New XmlDocument
        Try
            doc.Load(fileName)
        Catch ex As Exception
            errorMessage = ex.Message
            Throw
        End Try
    End Sub

    Public Function getErrorMessage() As String
        Return errorMessage
    End Function

    ''' <summary>The element of each row: the children of the document element.</summary>
    Protected Function Rows() As XmlNodeList
        Return doc.SelectSingleNode(My.Resources.Session).ChildNodes
    End Function

    ''' <summary>
    ''' The inner text of the node that each key (an XPath) selects under node, in key order, or
    ''' missing where the file has none.
    ''' </summary>
    Protected Shared Function Values(ByVal node As XmlNode, ByVal keys As IList(Of String), ByVal missing As String) As IList(Of String)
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
