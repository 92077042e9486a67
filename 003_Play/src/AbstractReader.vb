' Builds the in-memory model of a writing session from three XML files: revisions with their
' header-defined parameters, the document-change and selection events that fall inside each
' revision, per-time statistics, and text fragments tied to revisions. Read drives the whole
' process. It fills the header tables first, because their keys name the parameters taken from
' each revision. It then walks revisions and events together, keeping one event cursor across
' revisions, and reads fragments last, since they are looked up among the finished revisions.
' Subclasses hook in through OnReadStart, OnReadInputEvent and ParseFormatting, and most malformed
' input is reported as InvalidDataException.
Option Explicit On
Imports System.IO
Imports System.Xml

''' <summary>
''' Subclasses supply only the three MustOverride hooks; the XML walking and the checks live here.
''' </summary>
Public MustInherit Class AbstractReader
    Implements IReader

#Region "Interface"
    ''' <summary>
    ''' Callers must pass a statistics dictionary that holds no EnumStatistics keys yet and an
    ''' existing fragments list; both are filled in place. The three tables and revisions are
    ''' replaced with new dictionaries, and revisions is keyed by revision start time.
    ''' </summary>
    Public Sub Read(ByVal changeEventsFileName As String, ByVal sNotationFileName As String, ByVal revisionAnalysisFileName As String, ByRef analysisParameterHeaderTable As IDictionary(Of String, String), ByRef analysisParameterDescriptionTable As IDictionary(Of String, String), ByRef indexTable As IDictionary(Of String, String), ByRef revisions As IDictionary(Of Long, Revision), ByRef fragments As IList(Of Fragment), ByRef statistics As IDictionary(Of EnumStatistics, IDictionary(Of Long, Long)), ByRef statusLogger As IStatusLogger) Implements IReader.Read
        ' The hook runs before any file is loaded, so it also runs when loading fails.
        OnReadStart()

        ' A missing or malformed file makes XmlDocument.Load throw, and that exception is passed
        ' on unchanged.
        Dim xmlChangeEventsDoc As XmlDocument = LoadXmlDoc(changeEventsFileName)
        Dim xmlNotationDoc As XmlDocument = LoadXmlDoc(sNotationFileName)
        Dim xmlRevisionAnalysisDoc As XmlDocument = LoadXmlDoc(revisionAnalysisFileName)
        Dim xmlChangeEventList As XmlNodeList
        Dim xmlChangeEventTraversalIndex As Integer
        Dim xmlChangeEventNode As XmlNode
        Dim formatting As String
        Dim content As String
        Dim formattedContent As String
        Dim xmlFragmentList As XmlNodeList
        Dim currentEvent As InputEvent = Nothing
        Dim gapBetweenLastCharacterAndCurrentEvent As Long
        Dim lastDocumentLength As Long
        Dim lastEventStartTime As Long
        Dim correctedTotalCharCount As Long
        Dim currentXmlChangeEventTime As Long

        Dim currentRevision As Revision
        Dim endTime As Long

        Dim xmlRevisionAnalysisSessionList As XmlNodeList

        ' Group the document changes
        xmlChangeEventList = SelectChildNodes(xmlChangeEventsDoc, My.Resources.Session)
        ' Revisions are only the Revision children of the analysis session, whereas the
        ' change-event list on the line above takes every child of its session node.
        xmlRevisionAnalysisSessionList = SelectChildNodes(xmlRevisionAnalysisDoc, My.Resources.Session, My.Resources.Revision)
        analysisParameterHeaderTable = New Dictionary(Of String, String)
        analysisParameterDescriptionTable = New Dictionary(Of String, String)
        indexTable = New Dictionary(Of String, String)
        ' The header tables must be filled before the revision loop, because each header key names
        ' an element that every revision node must carry.
        FillHeaderTableFromXml(xmlRevisionAnalysisDoc, My.Resources.Header, analysisParameterHeaderTable, analysisParameterDescriptionTable, indexTable, statusLogger)
        revisions = New Dictionary(Of Long, Revision)(xmlRevisionAnalysisSessionList.Count)
        ' One time-to-value dictionary is created per statistic kind; Add throws if statistics
        ' already holds that key.
        For Each statistic As EnumStatistics In System.Enum.GetValues(GetType(EnumStatistics))
            statistics.Add(statistic, New Dictionary(Of Long, Long))
        Next
        ' These running values carry across revisions, so pauses and corrected counts continue
        ' over revision boundaries.
        lastDocumentLength = 0
        lastEventStartTime = 0
        correctedTotalCharCount = 0
        For Each xmlRevisionAnalysisNode As XmlNode In xmlRevisionAnalysisSessionList
            With xmlRevisionAnalysisNode
                statusLogger.Log("Reading revision " & revisions.Count & " of " & xmlRevisionAnalysisSessionList.Count)
                Dim startTime As Long = ParseLong(xmlRevisionAnalysisNode, My.Resources.RevStartTime)
                endTime = ParseLong(xmlRevisionAnalysisNode, My.Resources.EndTime)
                Dim absoluteNumber As Integer = ParseInteger(xmlRevisionAnalysisNode, My.Resources.AbsoluteNumber)
                Dim relativeNumber As String = ParseString(xmlRevisionAnalysisNode, My.Resources.RelativeNumber)
                Dim revisionTypeInt As Integer = ParseInteger(xmlRevisionAnalysisNode, My.Resources.RevisionType)

                ' The sequence number is the count of revisions read so far, so the first revision
                ' gets 0. The type integer goes through Enum.Parse, which also accepts a number
                ' that names no declared EnumRevisionType member.
                currentRevision = New Revision(startTime, endTime, revisions.Count, absoluteNumber, relativeNumber, CType(System.Enum.Parse(GetType(EnumRevisionType), revisionTypeInt.ToString), EnumRevisionType))
                If absoluteNumber < 0 Then Throw New InvalidDataException("Absolute revision number can't be lower than 1")
                ' A revision must last at least one time unit: start 100 with end 100 throws, as
                ' does an end before the start.
                If startTime >= endTime Then Throw New InvalidDataException("End time revision should be greater than start time")

                ' Each header key is read as a child element of the revision node, so a revision
                ' missing any of them throws.
                For Each key As String In analysisParameterHeaderTable.Keys
                    statusLogger.Log("Added parameter " & currentRevision.Parameters.Count & " of " & analysisParameterHeaderTable.Count)
                    currentRevision.AddParameter(key, ParseString(xmlRevisionAnalysisNode, key))
                Next
                ' A second revision with the same start time makes Add throw an ArgumentException.
                revisions.Add(startTime, currentRevision)
            End With

            ' The event cursor is not reset for each revision: it resumes where the previous
            ' revision stopped.
            If xmlChangeEventTraversalIndex < xmlChangeEventList.Count Then
                currentXmlChangeEventTime = ParseLong(xmlChangeEventList(xmlChangeEventTraversalIndex), My.Resources.Time)
            End If

            ' Events are taken while their time is below this revision's end time, with no check
            ' against its start, so events earlier than the start still join the current revision.
            ' With end times 500 and 900 and events at 100, 499, 500 and 950, the first revision
            ' gets 100 and 499, the second gets 500, and 950 is left over and raises the
            ' missing-revision error.
            While currentXmlChangeEventTime < currentRevision.EndTime And xmlChangeEventTraversalIndex < xmlChangeEventList.Count
                statusLogger.Log("Reading event " & xmlChangeEventTraversalIndex + 1 & " of " & xmlChangeEventList.Count)
                xmlChangeEventNode = xmlChangeEventList.Item(xmlChangeEventTraversalIndex)
                With xmlChangeEventNode
                    ' Children with other names are skipped, yet they still advance the cursor and
                    ' fire OnReadInputEvent. Each of them must also carry a Time element, because
                    ' its time is parsed before its name is checked.
                    If .Name.Equals(My.Resources.DocumentChange) Or .Name.Equals(My.Resources.Selection) Then
                        Dim charPosition As Long = ParseLong(xmlChangeEventNode, My.Resources.Position)
                        Dim newDocumentLength As Long = ParseLong(xmlChangeEventNode, My.Resources.DocLength)

                        If .Name.Equals(My.Resources.DocumentChange) Then
                            Dim rangeLength As Integer
                            ' The very first change event always gets empty content, whatever
                            ' the file holds.
                            If xmlChangeEventTraversalIndex = 0 Then
                                content = ""
                            Else
                                Dim contentNode As XmlNode = xmlChangeEventNode.SelectSingleNode(My.Resources.Content)
                                If contentNode IsNot Nothing Then

                                    content = contentNode.InnerText
                                Else
                                    content = ""
                                End If
                            End If

                            ' Rangelength isn't always there, certainly not in the first event
                            Dim rangeLengthNode As XmlNode = xmlChangeEventNode.SelectSingleNode(My.Resources.RangeLength)
                            ' An absent range length counts as 0; text that is present but not an
                            ' integer throws.
                            If rangeLengthNode IsNot Nothing Then
                                Try
                                    rangeLength = Integer.Parse(rangeLengthNode.InnerText)
                                Catch
                                    Throw New InvalidDataException("Range length should be an integer value or missing")
                                End Try
                            Else
                                rangeLength = 0
                            End If

                            Dim formatNode As XmlNode = xmlChangeEventNode.SelectSingleNode(My.Resources.Format)
                            If formatNode IsNot Nothing Then
                                formatting = formatNode.InnerText
                            Else
                                formatting = String.Empty
                            End If


                            ' ParseFormatting is called only when format text is present;
                            ' otherwise the formatted content stays empty.
                            If Not formatting.Equals(String.Empty) Then
                                formattedContent = ParseFormatting(formatting, content)
                            Else
                                formattedContent = String.Empty
                            End If

                            currentEvent = New DocumentChange(currentXmlChangeEventTime, newDocumentLength, rangeLength, charPosition, content, formattedContent)


                        ElseIf xmlChangeEventNode.Name.Equals(My.Resources.Selection) Then

                            ' Unlike a document change, a selection requires content and range
                            ' length elements, while format stays optional.
                            If Not xmlChangeEventNode.SelectSingleNode(My.Resources.Format) Is Nothing Then
                                formatting = ParseString(xmlChangeEventNode, My.Resources.Format)
                            Else
                                formatting = String.Empty
                            End If
                            content = ParseString(xmlChangeEventNode, My.Resources.Content)
                            Dim rangeLength As Integer = ParseInteger(xmlChangeEventNode, My.Resources.RangeLength)

                            If Not formatting.Equals(String.Empty) Then
                                formattedContent = ParseFormatting(formatting, content)
                            Else
                                formattedContent = String.Empty
                            End If
                            currentEvent = New Selection(currentXmlChangeEventTime, newDocumentLength, rangeLength, charPosition, content, formattedContent)
                        End If

                        ' The event joins the revision before its statistics are recorded, so a
                        ' clashing statistic time never keeps an event out of its revision.
                        currentRevision.AddInputEvent(currentEvent)

                        ' correctedTotalCharCount adds up every drop in document length. Lengths
                        ' 10, 7 and 9 give corrections 0, 3 and 3, and TotalCharCount values 10,
                        ' 10 and 12.
                        If currentEvent.DocumentLength < lastDocumentLength Then
                            correctedTotalCharCount += (lastDocumentLength - currentEvent.DocumentLength)
                        End If

                        ' Until the first change or selection event is seen, lastEventStartTime is
                        ' 0, so that event's pause equals its own start time. Skipped node kinds
                        ' don't reset the pause.
                        gapBetweenLastCharacterAndCurrentEvent = currentEvent.StartTime - lastEventStartTime
                        statusLogger.Log(currentEvent.GetType.Name)
                        ' Update statistics
                        AddToStatistics(statistics, EnumStatistics.CursorPositionAfterEvent, currentEvent.StartTime, currentEvent.CursorPosition, statusLogger)
                        AddToStatistics(statistics, EnumStatistics.PauseSize, currentEvent.StartTime, gapBetweenLastCharacterAndCurrentEvent, statusLogger)
                        AddToStatistics(statistics, EnumStatistics.PresentCharCount, currentEvent.StartTime, currentEvent.DocumentLength, statusLogger)

                        'totalCharCount: the current document length plus all characters removed so far
                        AddToStatistics(statistics, EnumStatistics.TotalCharCount, currentEvent.StartTime, currentEvent.DocumentLength + correctedTotalCharCount, statusLogger)

                        lastDocumentLength = currentEvent.DocumentLength
                        lastEventStartTime = currentEvent.StartTime
                    End If
                End With

                ' The next event's time is read ahead so the While test can see it. Past the end
                ' of the list the old time stays, and the count test ends the loop.
                xmlChangeEventTraversalIndex += 1
                If xmlChangeEventTraversalIndex < xmlChangeEventList.Count Then
                    currentXmlChangeEventTime = ParseLong(xmlChangeEventList(xmlChangeEventTraversalIndex), My.Resources.Time)
                End If

                ' Fires once for each consumed event node, including the skipped kinds.
                OnReadInputEvent()
            End While

            ' Every revision must own at least one event.
            If currentRevision.InputEvents.Count = 0 Then
                Throw New InvalidDataException("Revision " & currentRevision.AbsoluteNumber & " has no events")
            End If
        Next
        ' Events after the last revision's end time raise an error instead of being dropped.
        If xmlChangeEventTraversalIndex < xmlChangeEventList.Count Then
            Throw New InvalidDataException("Missing revision for events " & xmlChangeEventTraversalIndex + 1 & " and onwards")
        End If

        ' Fragments are read only after all revisions exist, because ReadFragment resolves
        ' revision numbers against the finished dictionary.
        xmlFragmentList = SelectChildNodes(xmlNotationDoc, My.Resources.Session)
        For Each xmlFragmentNode As XmlNode In xmlFragmentList
            statusLogger.Log("Reading fragment " & fragments.Count & " of " & xmlFragmentList.Count)
            ReadFragment(xmlFragmentNode, fragments, revisions)
        Next
        ' Requires at least one fragment per revision, counting everything in the list that was
        ' passed in.
        If fragments.Count < revisions.Count Then
            Throw New InvalidDataException("There should be at least " & revisions.Count & " fragments, but there are " & fragments.Count)
        End If
    End Sub

    ''' <summary>
    ''' Builds one Fragment from a notation node. It finds the revision that inserted the text, the
    ''' one that deleted it if any, and the revisions where a break was created and deleted, then
    ''' registers the fragment and appends it to fragments. A revision that can't be found comes
    ''' back as NullRevision.Instance, with no error.
    ''' </summary>
    Private Sub ReadFragment(ByVal xmlNode As XmlNode, ByVal fragments As IList(Of Fragment), ByRef revisions As IDictionary(Of Long, Revision))
        Dim beginInsertionRevisionSequenceNumber As Integer
        Dim endInsertionRevisionSequenceNumber As Integer
        Dim beginDeletionRevisionSequenceNumber As Integer
        Dim endDeletionRevisionSequenceNumber As Integer

        ' Parsing these makes the begin and end insertion elements mandatory, and makes the
        ' deletion elements mandatory for deleted fragments.
        beginInsertionRevisionSequenceNumber = ParseInteger(xmlNode, My.Resources.FragmentBeginTimeInsertion)
        endInsertionRevisionSequenceNumber = ParseInteger(xmlNode, My.Resources.FragmentEndTimeInsertion)

        Dim xmlDeletionNode As XmlNode = xmlNode.SelectSingleNode(My.Resources.FragmentDeleted)
        If xmlDeletionNode IsNot Nothing Then
            beginDeletionRevisionSequenceNumber = ParseInteger(xmlNode, My.Resources.FragmentBeginTimeDeletion)
            endDeletionRevisionSequenceNumber = ParseInteger(xmlNode, My.Resources.FragmentEndTimeDeletion)
        Else
            beginDeletionRevisionSequenceNumber = Integer.MaxValue
            endDeletionRevisionSequenceNumber = Integer.MaxValue
        End If

        ' Insertion and deletion revisions are matched on SequenceNumber, the 0-based read order
        ' from Read, and must also report IsOpen.
        Dim beginInsertionRevision As Revision = FindOpenRevisionBySequenceNumber(ParseInteger(xmlNode, My.Resources.FragmentRevisionInserted), revisions)
        Dim beginDeletionRevision As Revision
        Dim endInsertionRevision As Revision
        Dim endDeletionRevision As Revision
        Dim fragment As Fragment
        Dim start As Boolean = True
        Dim [end] As Boolean = True

        ' Create a list with all xmlNodes, so that we can compute starts and ends of breaks wrt the insertion/deletion
        Dim nodeSet As List(Of XmlNode) = New List(Of XmlNode)(xmlNode.ChildNodes.Cast(Of XmlNode)())
        If xmlDeletionNode IsNot Nothing Then
            endInsertionRevision = FindOpenRevisionBySequenceNumber(ParseInteger(xmlNode, My.Resources.FragmentRevisionDeleted), revisions)
            ' start is True when the Created child comes before the deletion child among the
            ' fragment's children. A missing Created child gives index -1, so start is then True
            ' as well.
            start = nodeSet.IndexOf(xmlNode.SelectSingleNode("Created")) < nodeSet.IndexOf(xmlDeletionNode)
        Else
            ' A fragment that was never deleted gets NullRevision.Instance as its deletion
            ' revision, which still receives AddFragment below.
            endInsertionRevision = NullRevision.Instance
        End If

        Dim content As String = ParseString(xmlNode, My.Resources.Content)

        ' next are to find the breaks
        Dim breakStart As XmlNode = xmlNode.SelectSingleNode(My.Resources.BreakCreated)
        If breakStart IsNot Nothing Then
            ' Break revisions are matched on AbsoluteNumber, and the search starts at the position
            ' given by the insertion revision's absolute number.
            beginDeletionRevision = FindRevisionBySequenceNumber(ParseInteger(xmlNode, My.Resources.BreakCreated), revisions, beginInsertionRevision.AbsoluteNumber)

        Else
            beginDeletionRevision = NullRevision.Instance
        End If
        Dim breakEnd As XmlNode = xmlNode.SelectSingleNode(My.Resources.BreakDeleted)
        If breakEnd IsNot Nothing Then
            endDeletionRevision = FindRevisionBySequenceNumber(ParseInteger(xmlNode, My.Resources.BreakDeleted), revisions, beginInsertionRevision.AbsoluteNumber)
        Else
            endDeletionRevision = NullRevision.Instance
        End If

        ' With both breaks present, end is True when the element holding the break-created entry
        ' comes after the one holding the break-deleted entry among the fragment's children. With
        ' only one break, end is True; with neither, it copies start.
        If breakStart IsNot Nothing Then
            If breakEnd IsNot Nothing Then
                [end] = nodeSet.IndexOf(xmlNode.SelectSingleNode(My.Resources.BreakCreated).ParentNode) > nodeSet.IndexOf(xmlNode.SelectSingleNode(My.Resources.BreakDeleted).ParentNode)
            Else
                [end] = True
            End If
        Else
            If breakEnd IsNot Nothing Then
                [end] = True
            Else
                [end] = start
            End If
        End If

        fragment = New Fragment(beginInsertionRevision, endInsertionRevision, start, content, beginDeletionRevision, endDeletionRevision, [end])
        ' The fragment is registered with its insertion revision, its deletion revision and its
        ' break-created revision; endDeletionRevision is only stored in the fragment.
        beginInsertionRevision.AddFragment(fragment)
        endInsertionRevision.AddFragment(fragment)
        beginDeletionRevision.AddFragment(fragment)
        fragments.Add(fragment)
    End Sub

    ''' <summary>
    ''' Skips the first startFromAbsNr entries of revisions.Values and returns the first later
    ''' revision with a matching AbsoluteNumber. With 5 revisions, startFromAbsNr 5 returns
    ''' NullRevision.Instance at once, while startFromAbsNr 2 checks only the entries at positions 2
    ''' to 4.
    ''' </summary>
    Private Function FindRevisionBySequenceNumber(ByVal number As Integer, ByRef revisions As IDictionary(Of Long, Revision), ByVal startFromAbsNr As Integer) As Revision
        If startFromAbsNr > revisions.Count - 1 Then
            Return NullRevision.Instance
        End If
        Dim i As Integer = 0
        For Each revision As Revision In revisions.Values
            If i >= startFromAbsNr AndAlso revision.AbsoluteNumber = number Then
                Return revision
            End If
            i += 1
        Next
        Return NullRevision.Instance
    End Function

    ''' <summary>
    ''' A linear scan that returns the first open revision whose SequenceNumber matches, or
    ''' NullRevision.Instance when none does.
    ''' </summary>
    Private Function FindOpenRevisionBySequenceNumber(ByVal number As Integer, ByRef revisions As IDictionary(Of Long, Revision)) As Revision
        For Each revision As Revision In revisions.Values
            If revision.SequenceNumber = number AndAlso revision.IsOpen Then
                Return revision
            End If
        Next
        Return NullRevision.Instance
    End Function

    ''' <summary>
    ''' The text is converted to Long on return. A missing element (NullReferenceException) and text
    ''' that won't convert both end up as InvalidDataException, with the cause kept inside.
    ''' </summary>
    Private Function ParseLong(ByVal node As XmlNode, ByVal key As String) As Long
        Try
            Return GetSingleInnerText(node, key)
        Catch ex As Exception
            Throw New InvalidDataException("Missing a long value for key " & key & " in " & node.Name, ex)
        End Try
    End Function

    ''' <summary>
    ''' Only a missing element fails here; empty text is returned as it is.
    ''' </summary>
    Private Function ParseString(ByVal node As XmlNode, ByVal key As String) As String
        Try
            Return GetSingleInnerText(node, key)
        Catch ex As Exception
            Throw New InvalidDataException("Missing a string value for key " & key & " in " & node.Name, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as ParseLong with Integer as the target, so a number beyond Integer range also
    ''' fails.
    ''' </summary>
    Private Function ParseInteger(ByVal node As XmlNode, ByVal key As String) As Integer
        Try
            Return GetSingleInnerText(node, key)
        Catch ex As Exception
            Throw New InvalidDataException("Missing an integer value for key " & key & " in " & node.Name, ex)
        End Try
    End Function

#End Region

#Region "Abstract Methods"
    ''' <summary>
    ''' Called once, first thing in Read.
    ''' </summary>
    Protected MustOverride Sub OnReadStart()
    ''' <summary>
    ''' Called after each event node is consumed, whatever its kind.
    ''' </summary>
    Protected MustOverride Sub OnReadInputEvent()
    ''' <summary>
    ''' Called only with non-empty format text; its result becomes the event's formatted content.
    ''' </summary>
    Protected MustOverride Function ParseFormatting(ByVal formatting As String, ByVal content As String) As String
#End Region

#Region "Document modification"

    ''' <summary>
    ''' A missing match throws NullReferenceException, which the Parse functions wrap.
    ''' </summary>
    Private Function GetSingleInnerText(ByVal node As XmlNode, ByVal key As String) As String
        Return SelectSingleNode(node, key).InnerText
    End Function
#End Region

#Region "Xml access"

    Private Function LoadXmlDoc(ByVal fileName As String) As XmlDocument
        Dim xmlDoc As XmlDocument = New XmlDocument
        xmlDoc.Load(fileName)
        Return xmlDoc
    End Function

    ''' <summary>
    ''' If nothing matches xPath, the call throws NullReferenceException without wrapping it.
    ''' </summary>
    Private Function SelectChildNodes(ByVal xmlNode As XmlNode, ByVal xPath As String) As XmlNodeList
        Return SelectSingleNode(xmlNode, xPath).ChildNodes
    End Function

    ''' <summary>
    ''' The second path is evaluated relative to the first match.
    ''' </summary>
    Private Function SelectChildNodes(ByVal xmlNode As XmlNode, ByVal xPath As String, ByVal xPath2 As String) As XmlNodeList
        Return SelectSingleNode(xmlNode, xPath).SelectNodes(xPath2)
    End Function

    Private Function SelectSingleNode(ByVal xmlNode As XmlNode, ByVal xPath As String) As XmlNode
        Return xmlNode.SelectSingleNode(xPath)
    End Function

    ''' <summary>
    ''' Each child of the header node becomes one parameter. headerTable maps its element name to
    ''' the CustomParameterName attribute, or to the name itself when that attribute is absent;
    ''' descriptionTable maps it to the element's text; indexTable keeps the column index as text.
    ''' Two children with the same name make Add throw.
    ''' </summary>
    Private Sub FillHeaderTableFromXml(ByVal xmlDoc As XmlDocument, ByVal xPath As String, ByRef headerTable As IDictionary(Of String, String), ByRef descriptionTable As IDictionary(Of String, String), ByRef indexTable As IDictionary(Of String, String), ByRef statusLogger As IStatusLogger)
        Dim sessionNode As XmlNode = xmlDoc.SelectSingleNode(xPath)

        Dim attribute As XmlAttribute
        Dim columnIndexString As String

        ' A missing header node is reported here instead of failing later in the loop.
        If IsNothing(sessionNode) Then Throw New InvalidDataException("Missing header mappings for revision analysis data")
        Dim columnIndex As Integer

        For Each headerNode As XmlNode In sessionNode.ChildNodes
            statusLogger.Log("Parsing header " & headerNode.Name)
            attribute = headerNode.Attributes(My.Resources.CustomParameterName)

            columnIndexString = GetAttributeText(headerNode, My.Resources.ColumnIndex)
            ' The column index must parse and lie from 0 to the child count minus 1: with 4
            ' headers, 0 to 3 pass and 4 throws.
            If Not Integer.TryParse(columnIndexString, columnIndex) OrElse columnIndex < 0 Or columnIndex > sessionNode.ChildNodes.Count - 1 Then
                Throw New InvalidDataException("Index for header " & headerNode.Name & " not a positive number, or more than the amount of headers: " & columnIndexString)
            End If
            indexTable.Add(headerNode.Name, columnIndexString)

            If attribute IsNot Nothing Then
                headerTable.Add(headerNode.Name, attribute.InnerText)
            Else
                headerTable.Add(headerNode.Name, headerNode.Name)
            End If
            descriptionTable.Add(headerNode.Name, headerNode.InnerText)
        Next
    End Sub

    ''' <summary>
    ''' A missing attribute indexes to Nothing, and reading InnerText on it raises the
    ''' NullReferenceException that is turned into InvalidDataException here.
    ''' </summary>
    Private Function GetAttributeText(ByVal xmlNode As XmlNode, ByVal name As String) As String
        Try
            Return xmlNode.Attributes(name).InnerText
        Catch ex As NullReferenceException
            Throw New InvalidDataException("Missing attribute " & name & " in " & xmlNode.Name)
        End Try
    End Function

    ''' <summary>
    ''' The inner dictionary for enumStatistic must already exist, as Read creates them. A second
    ''' value at the same time is logged and dropped, and the first one stays.
    ''' </summary>
    Private Sub AddToStatistics(ByRef statistics As IDictionary(Of EnumStatistics, IDictionary(Of Long, Long)), ByVal enumStatistic As EnumStatistics, ByVal timeInMillis As Long, ByVal value As Long, ByRef statusLogger As IStatusLogger)
        Try
            statistics(enumStatistic).Add(timeInMillis, value)
        Catch ex As ArgumentException
            statusLogger.Log("Duplicate event key " & timeInMillis & " ignored for statistic " & enumStatistic.ToString)
        End Try
    End Sub

#End Region


End Class
