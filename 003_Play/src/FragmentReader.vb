Imports System.Xml

''' <summary>
''' Reads the end notation: one row per fragment, in the column order of
''' AbstractCppReaderAdapter.fragmentIndexes.
''' </summary>
Public Class FragmentReader
    Inherits LogFileReader

    Public Function getFragments() As IList(Of IList(Of String))
        Dim fragments As IList(Of IList(Of String)) = New List(Of IList(Of String))
        For Each node As XmlNode In Rows()
            fragments.Add(Values(node, AbstractCppReaderAdapter.fragmentIndexes, Nothing))
        Next
        Return fragments
    End Function

End Class
