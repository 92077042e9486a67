' Builds a document fragment from one log entry's formatting description and text for WordLogger
' Version 2.5 Plus logs, overriding the base reader's ParseFormatting. OnReadStart sets isFirst
' and OnReadInputEvent clears it. While it is set, the call yields only the empty document.
' Afterwards, formatting beginning with '<' is validated as XML and returned as is. Other
' formatting is parsed as lines naming a format and optional character ranges, and is expanded
' into one resource fragment per character.
Imports System.IO

Public Class PlusReader
    Inherits AbstractReader

    ''' <summary>
    ''' Flag values: Bold 1, Italic 2, Underlined 4, with each combined name equal to the OR of its
    ''' parts, so every value 0 to 7 maps to a name.
    ''' </summary>
    Private Enum EnumFormat
        Normal = 0
        Bold = 1
        Italic = 2
        Underlined = 4
        BoldItalic = 3
        BoldUnderlined = 5
        ItalicUnderlined = 6
        BoldItalicUnderlined = 7
    End Enum

    ''' <summary>
    ''' Set by OnReadStart and cleared by OnReadInputEvent; while it is True, both arguments of
    ''' ParseFormatting are ignored.
    ''' </summary>
    Private isFirst As Boolean

    Protected Overrides Function ParseFormatting(ByVal formatting As String, ByVal content As String) As String
        Dim doc As New Xml.XmlDocument
        Try
            ' Loaded on each call; the first-call result and the XML check both depend on this
            ' document.
            doc.LoadXml(My.Resources.EmptyDocument)
        Catch ex As Exception
            Throw New InvalidDataException("Could not load empty document to parse WordLogger Version 2.5 Plus formatting", ex)
        End Try

        If isFirst Then
            Return doc.OuterXml
        End If

        '+-----end of hack-------traitement nomal----' 

        If formatting.Trim.StartsWith("<") Then
            'formatting is full XML
            Try
                ' Replaces the last child of the third top-level node (index 2) with the trimmed
                ' formatting and reparses to prove well-formedness; the trimmed formatting, not
                ' the document, is returned. A missing node raises NullReferenceException and
                ' malformed markup raises XmlException.
                doc.LoadXml(doc.OuterXml.Replace(doc.ChildNodes(2).LastChild.OuterXml, formatting.Trim))
                Return formatting.Trim
            Catch ex As NullReferenceException
                Throw New InvalidDataException("Invalid formatting for WordLogger Version 2.5 Full; expected node /w:wordDocument/w:body wasn't last child of 2nd node", ex)
            Catch ex As Xml.XmlException
                Throw New InvalidDataException("Invalid formatting for WordLogger Version 2.5 Full", ex)
            End Try
        Else
            'old logging format
            'old formatting must contain newline
            Dim lines() As String = formatting.Split(Environment.NewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Dim formatList As IDictionary(Of Integer, EnumFormat)
            Dim formatRanges As IDictionary(Of String, IList(Of Integer())) = New Dictionary(Of String, IList(Of Integer()))

            For Each current As String In lines
                ' Both the line split (CR and LF separately) and this split (':' and ' '
                ' separately) drop empties, so 'Italic: 2-4 9' yields Italic, 2-4 and 9.
                Dim tokens() As String = current.Split(": ".ToCharArray, StringSplitOptions.RemoveEmptyEntries) 'tokens = (format, length(s))

                'check if data is correct
                If tokens.Length > 0 AndAlso Array.IndexOf(System.Enum.GetNames(GetType(EnumFormat)), tokens(0)) < 0 Then
                    ' Any EnumFormat name passes, combined ones included; the comparison is
                    ' case-sensitive.
                    Throw New InvalidDataException("Formatting '" & tokens(0) & "' not supported for WordLogger Version 2.5 Plus")
                End If

                Dim rangeList As IList(Of Integer()) = New List(Of Integer())

                'specified only formatting
                If tokens.Length = 1 Then
                    ' A format without ranges applies to the whole content; empty content gives 1
                    ' to 0 and marks nothing.
                    Dim start As Integer = 1
                    Dim [stop] As Integer = content.Length
                    rangeList.Add(New Integer() {start, [stop]})
                ElseIf tokens.Length > 1 Then
                    For i As Integer = 1 To tokens.Length - 1
                        ' Inclusive 1-based ranges: '6' means 6-6, and since empty parts are
                        ' dropped, '6-' and '-6' both mean 6-6 too.
                        Dim splitLengths() As String = tokens(i).Split("-".ToCharArray, StringSplitOptions.RemoveEmptyEntries) 'splitlengths = (start, [stop])
                        If splitLengths.Length > 2 Or splitLengths.Length < 1 Then
                            Throw New InvalidDataException("Specified length '" & tokens(i) & "' not valid, should be like '*-*'")
                        End If
                        Dim start, [stop] As Integer
                        Try
                            start = CInt(splitLengths(0))
                            If splitLengths.Length = 2 Then
                                [stop] = CInt(splitLengths(1))
                            Else
                                [stop] = start
                            End If
                        Catch ex As Exception
                            Throw New InvalidDataException("Invalid number for format length: " & tokens(i))
                        End Try
                        ' For content of length 8, '1-8' passes but '0-2', '4-3' and '7-9' are
                        ' rejected.
                        If start > [stop] OrElse start < 1 OrElse [stop] > content.Length Then
                            Throw New InvalidDataException("Invalid format range '" & tokens(i) & "'")
                        End If
                        rangeList.Add(New Integer() {start, [stop]})
                    Next
                Else
                    ' Only a line made purely of colons and spaces gets here.
                    Throw New InvalidDataException("Splitting formatting '" & current & "' on ': ' returned wrong amount of tokens: expected 1 or 2, was " & tokens.Length)
                End If

                'add to list
                Try
                    ' A format named on a second line throws here, since keys must be unique; list
                    ' all its ranges on one line instead.
                    formatRanges.Add(tokens(0), rangeList)
                Catch ex As Exception
                    Throw New InvalidDataException("Double formatting specified: " & tokens(0))
                End Try
            Next

            'add formatting to full listing
            formatList = New Dictionary(Of Integer, EnumFormat)
            ' Positions start as Normal (0), so unformatted characters still produce a fragment.
            For i As Integer = 1 To content.Length
                formatList(i) = EnumFormat.Normal
            Next
            For Each current As String In formatRanges.Keys
                For Each currentRange As Integer() In formatRanges(current)
                    For i As Integer = currentRange(0) To currentRange(1)
                        ' ORing merges overlapping formats: Bold on 1-2 and Underlined on 2-3 give
                        ' position 2 the value 1 Or 4 = 5, BoldUnderlined.
                        formatList(i) = formatList(i) Or CInt([Enum].Parse(GetType(EnumFormat), current))
                    Next
                Next
            Next

            Dim newDoc As String = String.Empty

            'create documentstring
            For Each currentInt As Integer In formatList.Keys
                ' The enum name of the merged value, for example BoldUnderlined for 5, selects the
                ' resource, so each of the eight names needs one holding the placeholder.
                Dim formattedContent As String = My.Resources.ResourceManager.GetString(formatList(currentInt).ToString)
                ' Each character, escaped for XML, is wrapped in the resource named after its
                ' format. Keys are 1-based, string indexes 0-based.
                newDoc += Replace(formattedContent, My.Resources.ContentPlaceHolder, System.Security.SecurityElement.Escape(content(currentInt - 1)))
            Next

            'REPLACE OLD CONTENT
            doc.OuterXml.Replace(doc.ChildNodes(2).LastChild.OuterXml, newDoc)

            ' Returns only the joined per-character fragments.
            Return newDoc
        End If
    End Function

    Protected Overrides Sub OnReadStart()
        isFirst = True
    End Sub

    Protected Overrides Sub OnReadInputEvent()
        ' Later calls parse their arguments instead of returning the empty document.
        isFirst = False
    End Sub
End Class
