' Loads one writing session from three input files (change events, revision analysis and fragment
' notation) and turns them into revisions holding their input events, fragments linked to
' revisions, header tables and time-keyed statistics. Read drives everything: it runs the three
' readers, fills the header tables, then walks the revisions in list order while a single event
' cursor moves forward through the event rows, so each revision takes the events up to its end
' time. The shared index lists built once in the static constructor give the column position of
' every field in the reader rows. Subclasses supply formatting parsing and two progress hooks.
Imports System.IO
Imports System.Xml

Public MustInherit Class AbstractCppReaderAdapter
    Implements IReader

    ''' <summary>
    ''' Column order of an event row: the position of a key in this list is the index used to read
    ''' that field, so reordering the Add calls in the static constructor changes which column every
    ''' lookup reads. Being Friend, other code in the assembly can read rows with the same layout.
    ''' </summary>
    Friend Shared eventIndexes As IList(Of String)
    ''' <summary>
    ''' Column order of a revision row, used by ParseLong, ParseInteger, ParseString and
    ''' ParameterValue to locate each revision field.
    ''' </summary>
    Friend Shared revisionIndexes As IList(Of String)
    ''' <summary>
    ''' Column order of a header row; FillHeaderTableFromXml reads header columns by fixed positions
    ''' 0 to 3 rather than through this list.
    ''' </summary>
    Private Shared headerIndexes As IList(Of String)
    ''' <summary>
    ''' Column order of a fragment row, read by ReadFragment through IndexOf.
    ''' </summary>
    Friend Shared fragmentIndexes As IList(Of String)
    ''' <summary>
    ''' Literal key names placed into the index lists beside the resource-based keys; lookups must
    ''' pass these same fields so IndexOf finds their columns.
    ''' </summary>
    Private Shared Name As String = "Name"
    Private Shared ParameterInfo As String = "ParameterInfo"
    Private Shared RealName As String = "RealName"
    Private Shared Description As String = "Description"
    Private Shared FragmentTag As String = "fragment"
    Private Shared StartCreationAroundDeletion As String = "StartCreationAroundDeletion"
    Private Shared EndCreationAroundDeletion As String = "EndCreationAroundDeletion"

    ''' <summary>
    ''' Runs once before the class is first used and fills the four shared lists; since every lookup
    ''' calls IndexOf on them, the order of the Add calls defines the expected column order of each
    ''' input row, e.g. Name added first makes column 0 of an event row its event name.
    ''' </summary>
    Shared Sub New()
        eventIndexes = New List(Of String)
        revisionIndexes = New List(Of String)
        headerIndexes = New List(Of String)
        fragmentIndexes = New List(Of String)

        eventIndexes.Add(Name)
        eventIndexes.Add(My.Resources.Time)
        eventIndexes.Add(My.Resources.DocLength)
        eventIndexes.Add(My.Resources.RangeLength)
        eventIndexes.Add(My.Resources.Position)
        eventIndexes.Add(My.Resources.Content)
        eventIndexes.Add(My.Resources.Format)

        ' With this order a revision row holds the absolute number in column 0, relative number in
        ' 1, type in 2, end time in 3 and start time in 4.
        revisionIndexes.Add(My.Resources.AbsoluteNumber)
        revisionIndexes.Add(My.Resources.RelativeNumber)
        revisionIndexes.Add(My.Resources.RevisionType)
        revisionIndexes.Add(My.Resources.EndTime)
        revisionIndexes.Add(My.Resources.RevStartTime)
        revisionIndexes.Add(My.Resources.LastEndTime)
        revisionIndexes.Add(My.Resources.NestingDepth)
        revisionIndexes.Add(My.Resources.PauseTime)
        revisionIndexes.Add(My.Resources.NrOfCharsAfter)
        revisionIndexes.Add(My.Resources.NrOfCharsBefore)
        revisionIndexes.Add(My.Resources.NrOfCharsFinalBefore)
        revisionIndexes.Add(My.Resources.NrOfCharsFinalAfter)

        headerIndexes.Add(RealName)
        headerIndexes.Add(My.Resources.CustomParameterName)
        headerIndexes.Add(My.Resources.Index)
        headerIndexes.Add(Description)

        ' Fragment rows: inserted revision number at 0, deleted at 1, content at 3, the two break
        ' numbers at 4 and 5, and the two creation-around-deletion switches at 2 and 6.
        fragmentIndexes.Add(My.Resources.FragmentRevisionInserted)
        fragmentIndexes.Add(My.Resources.FragmentRevisionDeleted)
        fragmentIndexes.Add(StartCreationAroundDeletion)
        fragmentIndexes.Add(My.Resources.Content)
        fragmentIndexes.Add(My.Resources.BreakCreated)
        fragmentIndexes.Add(My.Resources.BreakDeleted)
        fragmentIndexes.Add(EndCreationAroundDeletion)
    End Sub

    ''' <summary>Parse events and analyses</summary>
    Public Overridable Sub Read(ByVal changeEventsFileName As String, ByVal sNotationFileName As String, ByVal revisionAnalysisFileName As String, ByRef analysisParameterHeaderTable As IDictionary(Of String, String), ByRef analysisParameterDescriptionTable As IDictionary(Of String, String), ByRef indexTable As IDictionary(Of String, String), ByRef revisions As IDictionary(Of Long, Revision), ByRef fragments As IList(Of Fragment), ByRef statistics As IDictionary(Of EnumStatistics, IDictionary(Of Long, Long)), ByRef statusLogger As IStatusLogger) Implements IReader.Read

        ' The start hook runs once per call, before any file is parsed.
        Me.OnReadStart()

        Dim eventList As IList(Of IList(Of String))
        Dim eventCounter As Integer = 0
        Dim content As String
        Dim formatting As String
        Dim docLength As Long
        Dim posStart As Long
        Dim nextEventTimeInMillis As Long
        Dim eventProperties As IList(Of String)
        Dim fragmentList As IList(Of IList(Of String))
        Dim changeEventsReader As New EventReader()
        Dim writingProcessReader As New RevisionReader()
        Dim fragmentReader As New FragmentReader()
        Dim inputEvent As InputEvent = Nothing
        Dim rangeLength As Integer
        Dim pauseTimeMillis As Long
        Dim documentLengthPrevious As Long
        Dim timeInMillisPrevious As Long
        Dim compensation As Long
        Dim headerList As IList(Of IList(Of String))
        Dim absNr As Integer
        Dim relNr As String
        Dim revisionType As Integer
        Dim revisionEndTimeMillis As Long
        Dim currentRevision As Revision
        Dim revisionList As IList(Of IList(Of Object))
        Dim startTimeMillis As Long

        ' The three files are parsed in this order before any data is transformed, so a bad
        ' fragment file fails the load before any revision is built; each reader failure is
        ' rethrown as InvalidDataException with the reader's own message plus the stage.
        ReplayForm.updateStatus(0, "Parsing event data...")
        statusLogger.Log("Parsing event data...")
        Try
            changeEventsReader.read(changeEventsFileName)
        Catch
            Throw New InvalidDataException(changeEventsReader.getErrorMessage & " while parsing event data")
        End Try

        ReplayForm.updateStatus(0, "Parsing revision data...")
        statusLogger.Log("Parsing revision data...")
        Try
            writingProcessReader.read(revisionAnalysisFileName)
        Catch
            Throw New InvalidDataException(writingProcessReader.getErrorMessage & " while parsing revision data")
        End Try

        ReplayForm.updateStatus(0, "Parsing fragment data...")
        statusLogger.Log("Parsing fragment data...")
        Try
            fragmentReader.read(sNotationFileName)
        Catch
            Throw New InvalidDataException(fragmentReader.getErrorMessage & " while parsing fragment data")
        End Try

        ReplayForm.updateStatus(0, "Transforming event data...")
        statusLogger.Log("Transforming event data...")
        ' The merge below only moves forward through these rows, so they are treated as sorted by
        ' time.
        eventList = changeEventsReader.getInputEvents()

        ReplayForm.updateStatus(0, "Transforming revision data...")
        statusLogger.Log("Transforming revision data...")
        revisionList = writingProcessReader.getRevisions

        ' The three header tables are always replaced with new dictionaries, so tables passed in
        ' are discarded; statistics and fragments, in contrast, are filled in place and must
        ' arrive non-null.
        analysisParameterHeaderTable = New Dictionary(Of String, String)
        analysisParameterDescriptionTable = New Dictionary(Of String, String)
        indexTable = New Dictionary(Of String, String)

        ReplayForm.updateStatus(0, "Transforming revision header data...")
        statusLogger.Log("Transforming revision header data...")
        fragmentList = fragmentReader.getFragments
        headerList = writingProcessReader.getHeaders

        ' The progress maximum counts events twice plus one unit per revision, fragment and
        ' header; e.g. 10 events, 3 revisions, 4 fragments and 5 headers give 20 + 3 + 4 + 5 = 32.
        ReplayForm.setMaximumProgress((eventList.Count * 2) + revisionList.Count + fragmentList.Count + headerList.Count)

        ' Headers are loaded before revisions because the parameter loop below iterates the header
        ' table's keys.
        FillHeaderTableFromXml(headerList, My.Resources.Header, analysisParameterHeaderTable, analysisParameterDescriptionTable, indexTable, statusLogger)

        ' Revisions are keyed by start time, so two revisions with the same start time make
        ' Dictionary.Add throw ArgumentException; the Count before each Add is passed to the
        ' Revision constructor, giving 0, 1, 2 and so on in list order.
        revisions = New Dictionary(Of Long, Revision)(revisionList.Count)

        ' One empty time series per statistic; Add throws if the caller's dictionary already holds
        ' any of these keys.
        For Each enumStats As EnumStatistics In [Enum].GetValues(GetType(EnumStatistics))
            statistics.Add(enumStats, New Dictionary(Of Long, Long))
        Next

        ' These three values carry across revisions, so pause times and compensation run over the
        ' whole event stream rather than per revision.
        documentLengthPrevious = 0
        timeInMillisPrevious = 0
        compensation = 0

        ' Revisions are processed in list order and events are handed out in that same order, so
        ' each event goes to the first not-yet-processed revision whose end time is at or after
        ' it.
        For Each revisionProperties In revisionList
            ReplayForm.updateStatus(1, "Reading revision " & revisions.Count & " of " & revisionList.Count)
            statusLogger.Log("Reading revision " & revisions.Count & " of " & revisionList.Count)

            startTimeMillis = ParseLong(revisionProperties, revisionIndexes, My.Resources.RevStartTime, My.Resources.Revision)
            revisionEndTimeMillis = ParseLong(revisionProperties, revisionIndexes, My.Resources.EndTime, My.Resources.Revision)
            absNr = ParseInteger(revisionProperties, revisionIndexes, My.Resources.AbsoluteNumber, My.Resources.Revision)
            relNr = ParseString(revisionProperties, revisionIndexes, My.Resources.RelativeNumber, My.Resources.Revision)
            revisionType = ParseInteger(revisionProperties, revisionIndexes, My.Resources.RevisionType, My.Resources.Revision)
            ' The Revision is built before the checks below, so an invalid row still passes
            ' through the constructor, including Enum.Parse of the numeric type, before the
            ' exception.
            currentRevision = New Revision(startTimeMillis, revisionEndTimeMillis, revisions.Count, absNr, relNr, [Enum].Parse(GetType(EnumRevisionType), revisionType.ToString))

            ' A negative absolute number or a start after the end rejects the whole load.
            If absNr < 0 Then
                Throw New InvalidDataException("Absolute revision number can't be lower than 0")
            ElseIf startTimeMillis > revisionEndTimeMillis Then
                Throw New InvalidDataException("End time revision should be greater than or equal to start time")
            End If

            'Adding parameters to revisions
            For Each parameter As String In analysisParameterHeaderTable.Keys
                statusLogger.Log("Added parameter " & currentRevision.Parameters.Count & " of " & analysisParameterHeaderTable.Count)
                ' Every header key gets an entry on every revision; ParameterValue yields an empty
                ' string for keys it does not map or columns it cannot read, and such values are
                ' stored as Nothing, so a missing value and an empty one look the same afterwards.
                Dim value As String = ParameterValue(revisionProperties, parameter)
                If Not String.IsNullOrEmpty(value) Then
                    currentRevision.AddParameter(parameter, value)
                Else
                    currentRevision.AddParameter(parameter, Nothing)
                End If
            Next parameter
            revisions.Add(startTimeMillis, currentRevision)

            ' The event cursor is not reset per revision; this reloads the time of the next
            ' unconsumed event, and the event's name in column 0 serves as the source in error
            ' messages.
            If eventCounter < eventList.Count Then
                nextEventTimeInMillis = ParseLong(eventList.Item(eventCounter), eventIndexes, My.Resources.Time, eventList.Item(eventCounter).Item(0))
            End If

            ' Takes events while their time is at or below this revision's end, including events
            ' earlier than its start. Example: revisions ending at 500 and 900 with events at 100,
            ' 400 and 700 give the first revision 100 and 400 and the second 700; an event at 950
            ' belongs to no revision and is never read.
            Do While nextEventTimeInMillis <= currentRevision.EndTime And eventCounter < eventList.Count
                ReplayForm.updateStatus(1, "Reading event " & eventCounter + 1 & " of " & eventList.Count)
                statusLogger.Log("Reading event " & eventCounter + 1 & " of " & eventList.Count)
                eventProperties = eventList.Item(eventCounter)

                With eventProperties
                    ' Only document-change and selection rows become input events; other rows
                    ' still advance the cursor and fire OnReadInputEvent but add nothing to the
                    ' revision or the statistics.
                    If .Item(eventIndexes.IndexOf(Name)).Equals(My.Resources.DocumentChange) Or .Item(eventIndexes.IndexOf(Name)).Equals(My.Resources.Selection) Then
                        posStart = ParseLong(eventProperties, eventIndexes, My.Resources.Position, eventList.Item(eventCounter).Item(0))
                        docLength = ParseLong(eventProperties, eventIndexes, My.Resources.DocLength, eventList.Item(eventCounter).Item(0))

                        ' Name is the first key in eventIndexes, so column 0 here is the same
                        ' field as the Name lookup above.
                        If .Item(0).Equals(My.Resources.DocumentChange) Then
                            ' The very first event row always gets empty content, whatever the
                            ' file holds.
                            If eventCounter = 0 Then
                                content = String.Empty
                            Else
                                content = CStr(eventProperties.Item(eventIndexes.IndexOf(My.Resources.Content)))
                                If content Is Nothing Then
                                    content = String.Empty
                                End If
                            End If

                            ' An empty range length means zero; anything else must parse as an
                            ' Integer or the load fails.
                            Dim rangeLengthString As String = eventProperties.Item(eventIndexes.IndexOf(My.Resources.RangeLength)).ToString
                            If Not String.IsNullOrEmpty(rangeLengthString) Then
                                Try
                                    rangeLength = Integer.Parse(rangeLengthString)
                                Catch
                                    Throw New InvalidDataException("Range length should be an integer value or missing")
                                End Try
                            Else
                                rangeLength = 0
                            End If

                            formatting = eventProperties.Item(eventIndexes.IndexOf(My.Resources.Format)).ToString
                            If formatting Is Nothing Then
                                formatting = String.Empty
                            End If
                            If Not formatting.Equals(String.Empty) Then
                                ' Only DocumentChange formatting has &lt; and &gt; unescaped
                                ' before parsing. Selection formatting is passed on as read.
                                formatting = ParseFormatting(formatting.Replace("&lt;", "<").Replace("&gt;", ">"), content)
                            Else
                                formatting = String.Empty
                            End If

                            ' The timestamp comes from nextEventTimeInMillis, which already holds
                            ' this row's time.
                            inputEvent = New DocumentChange(nextEventTimeInMillis, docLength, rangeLength, posStart, content, formatting)
                        ElseIf eventProperties.Item(eventIndexes.IndexOf(Name)).Equals(My.Resources.Selection) Then
                            ' Unlike the document-change branch, a selection requires format,
                            ' content and range length to be present; an empty range length fails
                            ' in CInt instead of defaulting to zero, while an empty format just
                            ' skips ParseFormatting.
                            formatting = ParseString(eventProperties, eventIndexes, My.Resources.Format, eventList.Item(eventCounter).Item(0))
                            content = ParseString(eventProperties, eventIndexes, My.Resources.Content, eventList.Item(eventCounter).Item(0))
                            rangeLength = ParseInteger(eventProperties, eventIndexes, My.Resources.RangeLength, eventList.Item(eventCounter).Item(0))

                            If Not formatting.Equals(String.Empty) Then
                                formatting = ParseFormatting(formatting, content)
                            Else
                                formatting = String.Empty
                            End If

                            inputEvent = New Selection(nextEventTimeInMillis, docLength, rangeLength, posStart, content, formatting)
                        End If

                        ' The outer check admits only the two names and each has a branch that
                        ' assigns inputEvent, so a freshly built event is added here.
                        currentRevision.AddInputEvent(inputEvent)

                        ' Each shrink of the document length is added to compensation, so
                        ' TotalCharCount only grows. Example: lengths 120 then 100 give
                        ' compensation 20, so the total stays 120.
                        If inputEvent.DocumentLength < documentLengthPrevious Then
                            compensation += documentLengthPrevious - inputEvent.DocumentLength
                        End If

                        ' The pause is the gap from the previous accepted input event's start,
                        ' across revision boundaries; the first event's pause is its own time
                        ' measured from zero. Example: events at 1000 and 1750 give pauses 1000
                        ' and 750.
                        pauseTimeMillis = inputEvent.StartTime - timeInMillisPrevious

                        statusLogger.Log(inputEvent.GetType.Name)

                        ' All four series are keyed by the event's start time; a second event at
                        ' the same millisecond keeps the first value in each series and only logs
                        ' the duplicate.
                        AddToStatistics(statistics, EnumStatistics.CursorPositionAfterEvent, inputEvent.StartTime, inputEvent.CursorPosition, statusLogger)
                        AddToStatistics(statistics, EnumStatistics.PauseSize, inputEvent.StartTime, pauseTimeMillis, statusLogger)
                        AddToStatistics(statistics, EnumStatistics.PresentCharCount, inputEvent.StartTime, inputEvent.DocumentLength, statusLogger)
                        AddToStatistics(statistics, EnumStatistics.TotalCharCount, inputEvent.StartTime, inputEvent.DocumentLength + compensation, statusLogger)

                        ' Updated only for accepted events, so skipped rows do not affect the next
                        ' pause or compensation.
                        documentLengthPrevious = inputEvent.DocumentLength
                        timeInMillisPrevious = inputEvent.StartTime

                    End If
                End With

                ' Advances past every row, accepted or not; once past the end,
                ' nextEventTimeInMillis keeps its last value and the Count check ends the loop.
                eventCounter += 1
                If eventCounter < eventList.Count Then
                    nextEventTimeInMillis = ParseLong(eventList.Item(eventCounter), eventIndexes, My.Resources.Time, eventList.Item(eventCounter).Item(0))
                End If

                Me.OnReadInputEvent()
            Loop

            ' Every revision must receive at least one accepted event, so a revision whose end
            ' time precedes all remaining events fails the load.
            If currentRevision.InputEvents.Count = 0 Then
                Throw New InvalidDataException("Revision " & currentRevision.AbsoluteNumber & " has no events")
            End If

        Next revisionProperties

        ' Fragments are read only after all revisions exist, since each one is linked to revisions
        ' found by sequence number.
        For Each fragmentProperties As IList(Of String) In fragmentList
            ReplayForm.updateStatus(1, "Reading fragment " & fragments.Count & " of " & fragmentList.Count)
            statusLogger.Log("Reading fragment " & fragments.Count & " of " & fragmentList.Count)
            ReadFragment(fragmentProperties, fragments, revisions)
        Next fragmentProperties

        ' At least one fragment per revision is required; more are allowed.
        If fragments.Count < revisions.Count Then
            Throw New InvalidDataException("There should be at least " & revisions.Count & " fragments, but there are " & fragments.Count)
        End If

    End Sub

    ''' <summary>
    ''' Builds one Fragment from a fragment row and links it into the revisions. The insertion
    ''' revision is looked up among open revisions by sequence number; the deletion and both break
    ''' revisions are optional, and an empty column gives NullRevision.Instance. The break searches
    ''' start from the absolute number of the insertion or the deletion revision respectively. The
    ''' new fragment is registered with the insertion, deletion and insertion-break revisions and
    ''' appended to the list; the deletion-break revision is reachable only through the Fragment
    ''' itself.
    ''' </summary>
    Private Sub ReadFragment(ByVal fragmentProperties As IList(Of String), ByVal fragments As IList(Of Fragment), ByRef revisions As IDictionary(Of Long, Revision))
        Dim fragmentDeletedProps As String = fragmentProperties(fragmentIndexes.IndexOf(My.Resources.FragmentRevisionDeleted))
        Dim fragmentBrokenOffInsertion As Boolean
        Dim newFragment As Fragment
        Dim deletePoint As Revision
        ' A non-numeric or missing number throws; a number with no open match yields
        ' NullRevision.Instance.
        Dim breakOffPointInsertion As Revision = FindOpenRevisionBySequenceNumber(ParseInteger(fragmentProperties, fragmentIndexes, My.Resources.FragmentRevisionInserted, FragmentTag), revisions)
        Dim fragmentContent As String
        If Not String.IsNullOrEmpty(fragmentDeletedProps) Then
            deletePoint = FindOpenRevisionBySequenceNumber(ParseInteger(fragmentProperties, fragmentIndexes, My.Resources.FragmentRevisionDeleted, FragmentTag), revisions)
        Else
            deletePoint = NullRevision.Instance
        End If
        Dim fragmentInsertionBreak As String = fragmentProperties(fragmentIndexes.IndexOf(My.Resources.BreakCreated))
        Dim breakOffPointIntoInsertion As Revision
        If Not String.IsNullOrEmpty(fragmentInsertionBreak) Then
            breakOffPointIntoInsertion = FindRevisionBySequenceNumber(ParseInteger(fragmentProperties, fragmentIndexes, My.Resources.BreakCreated, FragmentTag), revisions, breakOffPointInsertion.AbsoluteNumber)
        Else
            breakOffPointIntoInsertion = NullRevision.Instance
        End If
        Dim fragmentDeletionBreak As String = fragmentProperties(fragmentIndexes.IndexOf(My.Resources.BreakDeleted))
        Dim breakIntoDeletionPoint As Revision
        If Not String.IsNullOrEmpty(fragmentDeletionBreak) Then
            breakIntoDeletionPoint = FindRevisionBySequenceNumber(ParseInteger(fragmentProperties, fragmentIndexes, My.Resources.BreakDeleted, FragmentTag), revisions, deletePoint.AbsoluteNumber)
        Else
            breakIntoDeletionPoint = NullRevision.Instance
        End If

        fragmentContent = fragmentProperties(fragmentIndexes.IndexOf(My.Resources.Content))

        ' The switch named StartCreationAroundDeletion feeds fragmentBrokenOffDeletion and
        ' EndCreationAroundDeletion feeds fragmentBrokenOffInsertion; both columns must read
        ' exactly "1" or "0".
        Dim fragmentBrokenOffDeletion As Boolean = ParseBoolean(fragmentProperties(fragmentIndexes.IndexOf(StartCreationAroundDeletion)), StartCreationAroundDeletion, FragmentTag)
        fragmentBrokenOffInsertion = ParseBoolean(fragmentProperties(fragmentIndexes.IndexOf(EndCreationAroundDeletion)), EndCreationAroundDeletion, FragmentTag)

        ' The two Boolean flags sit third and seventh in the constructor's argument list, so
        ' swapping them compiles but links the flags the other way round.
        newFragment = New Fragment(breakOffPointInsertion, deletePoint, fragmentBrokenOffDeletion, fragmentContent, breakOffPointIntoInsertion, breakIntoDeletionPoint, fragmentBrokenOffInsertion)
        breakOffPointInsertion.AddFragment(newFragment)
        deletePoint.AddFragment(newFragment)
        breakOffPointIntoInsertion.AddFragment(newFragment)
        fragments.Add(newFragment)
    End Sub

    ''' <summary>
    ''' Returns the first revision, in the dictionary's enumeration order, whose sequence number
    ''' matches and whose enumeration position is at least startFromAbsNr; the absolute number is
    ''' used as a position, so it lines up with the revision's place only when absolute numbers run
    ''' 0, 1, 2 in that order. Example: with three revisions, startFromAbsNr 1 skips the first one,
    ''' and startFromAbsNr 3 searches nothing and returns NullRevision.Instance.
    ''' </summary>
    Private Function FindRevisionBySequenceNumber(ByVal number As Integer, ByRef revisions As IDictionary(Of Long, Revision), ByVal startFromAbsNr As Integer) As Revision
        If startFromAbsNr <= revisions.Count - 1 Then
            Dim absNr As Integer = 0

            For Each candidate As Revision In revisions.Values
                If absNr >= startFromAbsNr AndAlso candidate.SequenceNumber = number Then
                    Return candidate
                End If
                absNr += 1
            Next candidate
        End If

        Return NullRevision.Instance
    End Function

    ''' <summary>
    ''' Returns the first open revision in enumeration order with the given sequence number, or
    ''' NullRevision.Instance; closed revisions with the same number are passed over.
    ''' </summary>
    Private Function FindOpenRevisionBySequenceNumber(ByVal number As Integer, ByRef revisions As IDictionary(Of Long, Revision)) As Revision
        For Each candidate As Revision In revisions.Values
            If candidate.SequenceNumber = number AndAlso candidate.IsOpen Then
                Return candidate
            End If
        Next candidate
        Return NullRevision.Instance
    End Function

    ''' <summary>
    ''' Reads the cell at the key's position in keys and converts it with CLng. A key absent from
    ''' keys gives IndexOf -1 and an out-of-range error; that, a null cell or non-numeric text all
    ''' surface as InvalidDataException naming the key and source, with the cause attached.
    ''' </summary>
    Private Function ParseLong(ByVal list As IList(Of String), ByVal keys As IList(Of String), ByVal key As String, ByVal sourceName As String) As Long
        Try
            Dim value As Object = list.Item(keys.IndexOf(key))
            If value Is Nothing Then
                Throw New InvalidDataException("Missing a long value for key " & key & " in " & sourceName)
            End If
            ' CLng also accepts numeric text with a fraction, rounding it to a whole number.
            Return CLng(value)
        Catch e As Exception
            ' The null check's own InvalidDataException is caught here too and rewrapped with the
            ' same message.
            Throw New InvalidDataException("Missing a long value for key " & key & " in " & sourceName, e)
        End Try
    End Function

    ''' <summary>
    ''' Same lookup and conversion as the String-row overload, for revision rows holding Object
    ''' cells.
    ''' </summary>
    Private Function ParseLong(ByVal list As IList(Of Object), ByVal keys As IList(Of String), ByVal key As String, ByVal sourceName As String) As Long
        Try
            Dim value As Object = list.Item(keys.IndexOf(key))
            If value Is Nothing Then
                Throw New InvalidDataException("Missing a long value for key " & key & " in " & sourceName)
            End If
            Return CLng(value)
        Catch e As Exception
            Throw New InvalidDataException("Missing a long value for key " & key & " in " & sourceName, e)
        End Try
    End Function

    ''' <summary>
    ''' Object-row variant: the cell's ToString is returned, so numbers come back as text; only
    ''' Nothing or an absent key fail, and empty text passes.
    ''' </summary>
    Private Function ParseString(ByVal list As IList(Of Object), ByVal keys As IList(Of String), ByVal key As String, ByVal sourceName As String) As String
        Try
            Dim value As Object = list.Item(keys.IndexOf(key))
            If value Is Nothing Then
                Throw New InvalidDataException("Missing a string value for key " & key & " in " & sourceName)
            End If
            Return value.ToString()
        Catch e As Exception
            Throw New InvalidDataException("Missing a string value for key " & key & " in " & sourceName, e)
        End Try
    End Function

    ''' <summary>
    ''' String-row variant; an empty string passes as a valid value, which is why callers test for
    ''' empty separately.
    ''' </summary>
    Private Function ParseString(ByVal list As IList(Of String), ByVal keys As IList(Of String), ByVal key As String, ByVal sourceName As String) As String
        Try
            Dim value As Object = list.Item(keys.IndexOf(key))
            If value Is Nothing Then
                Throw New InvalidDataException("Missing a string value for key " & key & " in " & sourceName)
            End If
            Return value.ToString()
        Catch e As Exception
            Throw New InvalidDataException("Missing a string value for key " & key & " in " & sourceName, e)
        End Try
    End Function

    ''' <summary>
    ''' String-row variant: Nothing, empty or non-numeric text all fail, since CInt cannot convert
    ''' an empty string.
    ''' </summary>
    Private Function ParseInteger(ByVal list As IList(Of String), ByVal keys As IList(Of String), ByVal key As String, ByVal sourceName As String) As Integer
        Try
            Dim value As Object = list.Item(keys.IndexOf(key))
            If value Is Nothing Then
                Throw New InvalidDataException("Missing an integer value for key " & key & " in " & sourceName)
            End If
            Return CInt(value)
        Catch e As Exception
            Throw New InvalidDataException("Missing an integer value for key " & key & " in " & sourceName, e)
        End Try
    End Function

    ''' <summary>
    ''' Object-row variant rejects empty text explicitly; a Nothing cell fails too because ToString
    ''' is called on it inside the Try, so every path ends in the same InvalidDataException.
    ''' </summary>
    Private Function ParseInteger(ByVal list As IList(Of Object), ByVal keys As IList(Of String), ByVal key As String, ByVal sourceName As String) As Integer
        Try
            Dim value As Object = list.Item(keys.IndexOf(key))
            If String.IsNullOrEmpty(value.ToString) Then
                Throw New InvalidDataException("Missing an integer value for key " & key & " in " & sourceName)
            End If
            Return CInt(value)
        Catch e As Exception
            Throw New InvalidDataException("Missing an integer value for key " & key & " in " & sourceName, e)
        End Try
    End Function

    ''' <summary>
    ''' Accepts exactly "1" or "0"; text such as "true", " 1" or an empty string is rejected with
    ''' the key and source in the message.
    ''' </summary>
    Private Function ParseBoolean(ByVal switch As String, ByVal key As String, ByVal sourceName As String) As Boolean
        If switch.Equals("1") Then
            Return True
        ElseIf switch.Equals("0") Then
            Return False
        Else
            Throw New InvalidDataException("Unexpected boolean switch '" & switch & "' for key " & key & " in " & sourceName)
        End If
    End Function

    Private Sub LoadXmlDoc(ByVal fileName As String)
        Dim xDoc As XmlDocument = New XmlDocument()
        xDoc.Load(fileName)
    End Sub

    ''' <summary>
    ''' Fills the three header tables from header rows laid out as key, real name, index and
    ''' description in columns 0 to 3. Each index must be an integer from 0 to the number of headers
    ''' minus one and not yet used, so with four headers the indexes must be 0, 1, 2 and 3 in some
    ''' order. An empty real name falls back to the key itself. A repeated key makes Dictionary.Add
    ''' throw ArgumentException, and a bad index stops the load with InvalidDataException.
    ''' </summary>
    Private Sub FillHeaderTableFromXml(ByVal headerList As IList(Of IList(Of String)), ByVal xPath As String, ByRef headerTable As IDictionary(Of String, String), ByRef descriptionTable As IDictionary(Of String, String), ByRef indexTable As IDictionary(Of String, String), ByRef statusLogger As IStatusLogger)
        If IsNothing(headerList) Then
            Throw New InvalidDataException("Missing header mappings for revision analysis data")
        End If

        Dim headerRealName As String
        Dim index As String
        Dim searchHit As Integer

        For Each header As IList(Of String) In headerList

            ReplayForm.updateStatus(1, "Parsing header " & header.Item(0))
            statusLogger.Log("Parsing header " & header.Item(0))

            headerRealName = header.Item(1)
            index = header.Item(2)

            'Check that index is a positive number and not yet added
            If Not Integer.TryParse(index, searchHit) OrElse searchHit < 0 Or searchHit > headerList.Count - 1 Or indexTable.Values.Contains(searchHit.ToString) Then
                Throw New InvalidDataException("Index for header " & header.Item(0) & " not a positive number, already added, or more than the amount of headers: " & index)
            Else
                indexTable.Add(header.Item(0), index)
                If Not String.IsNullOrEmpty(headerRealName) Then
                    headerTable.Add(header.Item(0), headerRealName)
                Else
                    headerTable.Add(header.Item(0), header.Item(0))
                End If
                descriptionTable.Add(header.Item(0), header.Item(3))
            End If
        Next header
    End Sub

    ''' <summary>
    ''' Adds one point to a statistic's time series and echoes it to the console. A time already
    ''' present makes Dictionary.Add throw ArgumentException, which is caught and logged, so the
    ''' first value at a given millisecond wins; the statistic key itself must exist, as Read sets
    ''' up before the event loop.
    ''' </summary>
    Private Sub AddToStatistics(ByRef statistics As IDictionary(Of EnumStatistics, IDictionary(Of Long, Long)), ByVal enumStatistic As EnumStatistics, ByVal timeInMillis As Long, ByVal value As Long, ByRef statusLogger As IStatusLogger)
        Console.WriteLine(enumStatistic.ToString & ", " & timeInMillis & ", " & value)
        Try
            statistics.Item(enumStatistic).Add(timeInMillis, value)
        Catch e As ArgumentException
            statusLogger.Log("Duplicate event key " & timeInMillis & " ignored for statistic " & enumStatistic.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a header key to its revision column through fixed lowercase names; String.Equals is
    ''' case-sensitive, so "StartTime" finds nothing. "seqnumber" reads the absolute number column
    ''' and "recnumber" the relative number column. An unmapped key, a missing column or a Nothing
    ''' cell all end in an empty string, because the Catch swallows the failure.
    ''' </summary>
    Private Function ParameterValue(ByVal revisionProperties As IList(Of Object), ByVal key As String) As String
        Try
            If key.Equals("starttime") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.RevStartTime)).ToString
            ElseIf key.Equals("endtime") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.EndTime)).ToString
            ElseIf key.Equals("seqnumber") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.AbsoluteNumber)).ToString
            ElseIf key.Equals("recnumber") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.RelativeNumber)).ToString
            ElseIf key.Equals("revisiontype") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.RevisionType)).ToString
            ElseIf key.Equals("lastendtime") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.LastEndTime)).ToString
            ElseIf key.Equals("nestingdepth") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.NestingDepth)).ToString
            ElseIf key.Equals("pausetime") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.PauseTime)).ToString
            ElseIf key.Equals("nrofcharsbefore") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.NrOfCharsBefore)).ToString
            ElseIf key.Equals("nrofcharsafter") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.NrOfCharsAfter)).ToString
            ElseIf key.Equals("nrofcharsfinalbefore") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.NrOfCharsFinalBefore)).ToString
            ElseIf key.Equals("nrofcharsfinalafter") Then
                Return revisionProperties(revisionIndexes.IndexOf(My.Resources.NrOfCharsFinalAfter)).ToString
            End If
        Catch
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Called for every non-empty format with the event's content; its return value replaces the
    ''' format text stored in the event.
    ''' </summary>
    Protected MustOverride Function ParseFormatting(ByVal formatting As String, ByVal content As String) As String
    ''' <summary>
    ''' Called once at the very start of Read, before any parsing.
    ''' </summary>
    Protected MustOverride Sub OnReadStart()
    ''' <summary>
    ''' Called once per consumed event row, including rows that are not turned into input events.
    ''' </summary>
    Protected MustOverride Sub OnReadInputEvent()
End Class
