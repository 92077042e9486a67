' Turns one log entry's formatting description and its text into a document fragment for
' WordLogger Version 2.5 Plus logs, as the override of the base class's ParseFormatting. The
' isFirst flag is raised by OnReadStart and cleared by OnReadInputEvent. While it is raised, each
' call returns the bare empty document. Otherwise, formatting that starts with '<' or '&' is
' checked as ready XML and returned. Anything else is read as lines of format names with character
' ranges and expanded into one resource fragment per character.
Imports System.IO

Public Class PlusCppReaderAdapter
    Inherits AbstractCppReaderAdapter

    ''' <summary>
    ''' True from OnReadStart until the next OnReadInputEvent; while it is set, ParseFormatting
    ''' ignores both arguments.
    ''' </summary>
    Private isFirst As Boolean

    Protected Overrides Function ParseFormatting(ByVal formatting As String, ByVal content As String) As String
        Dim doc As New Xml.XmlDocument
        Try
            ' The empty document is loaded on every call because both the first-call return and
            ' the full-XML check need it, so a broken resource makes every call fail.
            doc.LoadXml(My.Resources.EmptyDocument)
        Catch ex As Exception
            Throw New InvalidDataException("Could not load empty document to parse WordLogger Version 2.5 Plus formatting", ex)
        End Try

        If isFirst Then
            Return doc.OuterXml
        End If

        '+-----end of hack-------traitement nomal----' 

        If formatting.Trim.StartsWith("<") Or formatting.Trim.StartsWith("&") Then
            'formatting is full XML
            Try
                ' Swaps the last child of the third top-level node (index 2) for the trimmed
                ' formatting and reparses, which only proves the result is well-formed; the
                ' trimmed formatting itself is returned. A missing node surfaces as
                ' NullReferenceException and bad markup as XmlException.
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
                ' Lines come from splitting on CR and LF separately, so blank lines vanish; here
                ' ':' and ' ' are separate separators with empties dropped, so 'Bold: 1-3 7' gives
                ' Bold, 1-3 and 7.
                Dim tokens() As String = current.Split(": ".ToCharArray, StringSplitOptions.RemoveEmptyEntries) 'tokens = (format, length(s))

                'check if data is correct
                If tokens.Length > 0 AndAlso Array.IndexOf(System.Enum.GetNames(GetType(EnumFormat)), tokens(0)) < 0 Then
                    ' Every EnumFormat name is accepted, including combined ones such as
                    ' BoldItalic, and the match is case-sensitive.
                    Throw New InvalidDataException("Formatting '" & tokens(0) & "' not supported for WordLogger Version 2.5 Plus")
                End If

                Dim rangeList As IList(Of Integer()) = New List(Of Integer())

                'specified only formatting
                If tokens.Length = 1 Then
                    ' A name with no ranges covers 1 to content.Length; for empty content that is
                    ' 1 to 0, which marks nothing later.
                    Dim start As Integer = 1
                    Dim [stop] As Integer = content.Length
                    rangeList.Add(New Integer() {start, [stop]})
                ElseIf tokens.Length > 1 Then
                    For i As Integer = 1 To tokens.Length - 1
                        ' Ranges are 1-based and inclusive; a lone '4' becomes 4-4, and because
                        ' empty parts are dropped '3-' and '-3' also become 3-3.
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
                        ' With content of length 10, '2-5' passes while '0-3', '5-2' and '8-11'
                        ' are rejected.
                        If start > [stop] OrElse start < 1 OrElse [stop] > content.Length Then
                            Throw New InvalidDataException("Invalid format range '" & tokens(i) & "'")
                        End If
                        rangeList.Add(New Integer() {start, [stop]})
                    Next
                Else
                    ' Reached only when a line holds nothing but colons and spaces.
                    Throw New InvalidDataException("Splitting formatting '" & current & "' on ': ' returned wrong amount of tokens: expected 1 or 2, was " & tokens.Length)
                End If

                'add to list
                Try
                    ' Add throws on a repeated key, so a format named on two lines is rejected;
                    ' several ranges belong on one line.
                    formatRanges.Add(tokens(0), rangeList)
                Catch ex As Exception
                    Throw New InvalidDataException("Double formatting specified: " & tokens(0))
                End Try
            Next

            'add formatting to full listing
            formatList = New Dictionary(Of Integer, EnumFormat)
            ' Every position starts as Normal (0), so characters outside all ranges still get a
            ' fragment.
            For i As Integer = 1 To content.Length
                formatList(i) = EnumFormat.Normal
            Next
            For Each current As String In formatRanges.Keys
                For Each currentRange As Integer() In formatRanges(current)
                    For i As Integer = currentRange(0) To currentRange(1)
                        ' Flags are ORed, so overlaps combine: Bold on 1-3 and Italic on 2-4 give
                        ' positions 2 and 3 the value 1 Or 2 = 3, BoldItalic, while 1 stays Bold.
                        formatList(i) = formatList(i) Or CInt([Enum].Parse(GetType(EnumFormat), current))
                    Next
                Next
            Next

            Dim newDoc As String = String.Empty

            'create documentstring
            For Each currentInt As Integer In formatList.Keys
                ' The combined value's name, for example BoldItalic for 3, is the resource key, so
                ' each of the eight names needs a resource containing the placeholder.
                Dim formattedContent As String = My.Resources.ResourceManager.GetString(formatList(currentInt).ToString)
                ' Emits one resource fragment per character, named after its format, with no
                ' merging of neighbours. The index shifts from 1-based to 0-based, and the
                ' character is escaped for XML.
                newDoc += Replace(formattedContent, My.Resources.ContentPlaceHolder, System.Security.SecurityElement.Escape(content(currentInt - 1)))
            Next

            'REPLACE OLD CONTENT
            doc.OuterXml.Replace(doc.ChildNodes(2).LastChild.OuterXml, newDoc)

            ' The result is the fragments joined in key order, not a whole document.
            Return newDoc
        End If
    End Function

    ''' <summary>
    ''' Bit flags: Bold 1, Italic 2, Underlined 4, and each combined name equals the OR of its
    ''' parts, so every value 0 to 7 has a name.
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

    Protected Overrides Sub OnReadStart()
        isFirst = True
    End Sub

    Protected Overrides Sub OnReadInputEvent()
        ' After this, calls parse their arguments instead of returning the empty document.
        isFirst = False
    End Sub
End Class
