Imports System.Xml

''' <summary>
''' Reads the revision analysis: its revision rows in the column order of
''' AbstractCppReaderAdapter.revisionIndexes, and its header parameters.
''' </summary>
Public Class RevisionReader
    Inherits LogFileReader

    ''' <summary>
    ''' A row without a sequence number is sequence 0: a saved analysis leaves it out for 0.
    ''' </summary>
    Public Function getRevisions() As IList(Of IList(Of Object))
        Dim revisions As IList(Of IList(Of Object)) = New List(Of IList(Of Object))
        Dim sequenceColumn As Integer = AbstractCppReaderAdapter.revisionIndexes.IndexOf(My.Resources.AbsoluteNumber)
        For Each node As XmlNode In doc.SelectSingleNode(My.Resources.Session).SelectNodes(My.Resources.Revision)
            Dim row As IList(Of Object) = New List(Of Object)(Values(node, AbstractCppReaderAdapter.revisionIndexes, Nothing))
            If row(sequenceColumn) Is Nothing Then
                row(sequenceColumn) = "0"
            End If
            revisions.Add(row)
        Next
        Return revisions
    End Function

    ''' <summary>
    ''' One row per header parameter: its key (the element name), its display name, its column
    ''' index and its description.
    ''' </summary>
    Public Function getHeaders() As IList(Of IList(Of String))
        Dim headers As IList(Of IList(Of String)) = New List(Of IList(Of String))
        Dim header As XmlNode = doc.SelectSingleNode(My.Resources.Header)
        If header Is Nothing Then
            Return Nothing
        End If
        For Each node As XmlNode In header.ChildNodes
            headers.Add(New List(Of String)(New String() {node.Name, Attribute(node, My.Resources.CustomParameterName), Attribute(node, My.Resources.Index), node.InnerText}))
        Next
        Return headers
    End Function

    Private Function Attribute(ByVal node As XmlNode, ByVal name As String) As String
        If node.Attributes(name) Is Nothing Then
            Return Nothing
        End If
        Return node.Attributes(name).InnerText
    End Function

End Class
