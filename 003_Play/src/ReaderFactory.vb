' Picks a reader adapter from the logger version. When the caller passes "none", the version is
' read from the log's session element instead.
Imports System.Xml
Imports System.IO

Public Class ReaderFactory

    Public Overloads Function CreateReader(ByVal loggingFileName As String, ByVal LoggerVersion As String) As IReader
        Dim doc As XmlDocument = New XmlDocument

        ' "none" means the version is not given: it is read from the log's session element.
        If LoggerVersion.Equals("none") Then
            ' The file is read only on this path; with an explicit version the file name goes
            ' unused.
            doc.Load(loggingFileName)
            LoggerVersion = GetAttributeText(doc.SelectSingleNode(My.Resources.Session), My.Resources.LoggerVersion)
        End If

        ' Case-insensitive: an empty version means Full, Plus and Minimal share the Plus adapter,
        ' and other values throw NotSupportedException.
        Select Case LoggerVersion.ToLower
            Case EnumLoggerVersion.Full.ToString.ToLower, "", String.Empty
                Return New FullCppReaderAdapter
            Case EnumLoggerVersion.Plus.ToString.ToLower, EnumLoggerVersion.Minimal.ToString.ToLower
                Return New PlusCppReaderAdapter
            Case Else
                Throw New NotSupportedException("No reader was found for version " & LoggerVersion)
        End Select
    End Function

    Private Function GetAttributeText(ByVal xmlNode As XmlNode, ByVal name As String) As String
        Try
            ' A missing attribute gives Nothing from Attributes, and a missing session node is
            ' Nothing itself; both end in NullReferenceException, told apart by the node check.
            Return xmlNode.Attributes(name).InnerText
        Catch ex As NullReferenceException
            If xmlNode IsNot Nothing Then
                Throw New InvalidDataException("Missing attribute " & name & " in " & xmlNode.Name)
            Else
                Throw New InvalidDataException("Missing node " & My.Resources.Session)
            End If
        End Try
    End Function
End Class
