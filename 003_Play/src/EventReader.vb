Imports System.Xml

''' <summary>
''' Reads the change log: one row per event, the element name in column 0 and the values in the
''' column order of AbstractCppReaderAdapter.eventIndexes, an empty string where the event has none.
''' </summary>
Public Class EventReader
    Inherits LogFileReader

    Public Function getInputEvents() As IList(Of IList(Of String))
        Dim events As IList(Of IList(Of String)) = New List(Of IList(Of String))
        For Each node As XmlNode In Rows()
            Dim row As IList(Of String) = Values(node, AbstractCppReaderAdapter.eventIndexes, String.Empty)
            row(0) = node.Name
            events.Add(row)
        Next
        Return events
    End Function

End Class
