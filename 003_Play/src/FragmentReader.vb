Imports System.Xml

''' <summary>
''' Reads the end notation: one row per fragment, in the column order of
''' AbstractCppReaderAdapter.fragmentIndexes.
''' </summary>
Public Class FragmentReader

    Private doc As XmlDocument
    Private errorMessage As String = String.Empty

    Public Sub read(ByVal fileName As String)
        doc = EventReader.Load(fileName, errorMessage)
    End Sub

    Public Function getErrorMessage() As String
        Return errorMessage
    End Function

    Public Function getFragments() As IList(Of IList(Of String))
        Dim rows As IList(Of IList(Of String)) = New List(Of IList(Of String))
        For Each node As XmlNode In doc.SelectSingleNode(My.Resources.Session).ChildNodes
            rows.Add(EventReader.Values(node, AbstractCppReaderAdapter.fragmentIndexes, Nothing))
        Next
        Return rows
    End Function

End Class
