' Loads a recorded writing session through a reader from ReaderFactory and replays it as a cursor
' that moves over revisions and the input events inside each, telling observers about every move
' through NotifyObservers. The cursor is the pair mCurrentRevisionNumber and
' mCurrentRevisionEventNumber, where event -1 means before the first event of a revision. Manual
' jumps move the cursor at once. Play, Rewind, PlayRevisions and RewindRevisions instead set
' controlPlay and start a Windows Forms timer, and its Tick handler takes one step per tick.
' SetInterval must run after controlPlay is set, because the pause length depends on the mode and,
' outside FIXED style, on statistics for the event under the cursor.
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Class DataController
    Inherits Observable

    ''' <summary>
    ''' Index into revisionList of the revision under the cursor; it starts at 0.
    ''' </summary>
    Private mCurrentRevisionNumber As Integer
    ''' <summary>
    ''' Index of the event within the current revision; -1 means before its first event, as the
    ''' constructor sets it.
    ''' </summary>
    Private mCurrentRevisionEventNumber As Integer
    ''' <summary>
    ''' Drives automatic playback; the Tick handler checks after each step whether the timer is
    ''' still running, so a stopped timer also marks the end of playback.
    ''' </summary>
    Private WithEvents mTimer As Timer

    ''' <summary>
    ''' Filled by the reader; revisionList and CurrentRevision both index by position in the order
    ''' of its Values.
    ''' </summary>
    Dim revisions As IDictionary(Of Long, Revision)
    Dim revisionList As IList(Of Revision)

    ''' <summary>
    ''' Filled by the reader in the constructor and handed out as they are through the read-only
    ''' properties below.
    ''' </summary>
    Dim mAnalysisParameterHeaderTable, mAnalysisParameterDescriptionTable, mIndexTable As IDictionary(Of String, String)
    Dim mFragments As IList(Of Fragment)
    Dim readerFactory As ReaderFactory
    ''' <summary>
    ''' Playback mode; it decides what each timer tick does and how NextInterval works out the
    ''' pause.
    ''' </summary>
    Dim controlPlay As EnumVideoFunctions

    ''' <summary>
    ''' Tables of Long to Long for each statistic; NextInterval reads the PauseSize table, keyed by
    ''' event start time.
    ''' </summary>
    Dim statistics As IDictionary(Of EnumStatistics, IDictionary(Of Long, Long))

    Dim mStatusLogger As IStatusLogger

    ''' <summary>
    ''' Length of the longest RelativeNumber string among all revisions, worked out once in the
    ''' constructor.
    ''' </summary>
    Private mMaxRevisionRelNrLength As Integer
    Public ReadOnly Property LastRevisionSeqNr() As Integer
        Get
            ' With no revisions, Nothing becomes 0 for an Integer result.
            If Me.RevisionCount > 0 Then Return revisionList(Me.RevisionCount - 1).SequenceNumber Else Return Nothing
        End Get
    End Property
    Public ReadOnly Property MaxRevisionRelNrLength() As Integer
        Get
            Return mMaxRevisionRelNrLength
        End Get
    End Property

    Private mPausePct As Integer
    Private mPauseStyle As EnumPauseStyle
    Private mFixedPauseSize As Integer

    Public ReadOnly Property IndexTable() As IDictionary(Of String, String)
        Get
            Return mIndexTable
        End Get
    End Property

    Public ReadOnly Property AnalysisParameterHeaderTable() As IDictionary(Of String, String)
        Get
            Return mAnalysisParameterHeaderTable
        End Get
    End Property

    Public ReadOnly Property AnalysisParameterDescriptionTable() As IDictionary(Of String, String)
        Get
            Return mAnalysisParameterDescriptionTable
        End Get
    End Property

    Public ReadOnly Property CurrentRevisionNumber() As Integer
        Get
            Return Me.mCurrentRevisionNumber
        End Get
    End Property

    Public ReadOnly Property CurrentRevision() As Revision
        Get
            ' Builds a new list on every access, so the cost grows with the number of revisions;
            ' it is taken from revisions.Values, the same source the constructor used to fill
            ' revisionList.
            Dim revs As New List(Of Revision)(revisions.Values)
            Return revs(mCurrentRevisionNumber)
        End Get
    End Property

    Public ReadOnly Property RevisionCount() As Integer
        Get
            Return Me.revisions.Count
        End Get
    End Property

    Public ReadOnly Property CurrentRevisionEventCount() As Integer
        Get
            Return CurrentRevision.Count
        End Get
    End Property

    Public ReadOnly Property CurrentRevisionEventNumber() As Integer
        Get
            Return Me.mCurrentRevisionEventNumber
        End Get
    End Property

    Default Public ReadOnly Property StatisticValues(ByVal enumValue As EnumStatistics) As IDictionary(Of Long, Long)
        Get
            Return Me.statistics(enumValue)
        End Get
    End Property

    Public ReadOnly Property CurrentRevisionEvent() As InputEvent
        Get
            Return CurrentRevision.getInputEvents(Me.mCurrentRevisionEventNumber)
        End Get
    End Property

    Public ReadOnly Property LastEventOfCurrentRevision() As InputEvent
        Get
            Return CurrentRevision.getInputEvents(CurrentRevision.Count - 1)
        End Get
    End Property

    Public ReadOnly Property RevisionKeys() As ICollection(Of Long)
        Get
            Return Me.revisions.Keys
        End Get
    End Property

    Public ReadOnly Property Fragments() As IList(Of Fragment)
        Get
            ' Returns a new list, so callers can't add to or remove from the controller's own
            ' list; the Fragment objects themselves are shared.
            Return New List(Of Fragment)(Me.mFragments)
        End Get
    End Property

    Public ReadOnly Property getRevisions() As IDictionary(Of Long, Revision)
        Get
            ' A new dictionary holding the same Revision objects, so changes to it don't reach the
            ' controller.
            Return New Dictionary(Of Long, Revision)(Me.revisions)
        End Get
    End Property

    Public ReadOnly Property Running() As Boolean
        Get
            Return Me.mTimer.Enabled
        End Get
    End Property

    Private mRevisionAnalysisFileName As String

    Public ReadOnly Property RevisionAnalysisFileName() As String
        Get
            Return Me.mRevisionAnalysisFileName
        End Get
    End Property

    Public ReadOnly Property PreviousSequenceNumber() As String
        Get
            If mCurrentRevisionNumber > 0 Then
                ' Unless the cursor sits on the last event of the last revision, this returns the
                ' previous revision's number; in that one case it returns the current one.
                ' Example: with 5 revisions, at revision 2 it returns revision 1's number, and at
                ' the final event of revision 4 it returns revision 4's.
                If (mCurrentRevisionNumber < RevisionCount - 1) OrElse (mCurrentRevisionEventNumber < CurrentRevisionEventCount - 1) Then
                    Return revisionList(mCurrentRevisionNumber - 1).SequenceNumber
                Else
                    Return revisionList(mCurrentRevisionNumber).SequenceNumber
                End If
            Else
                ' At revision 0 the Integer -1 is converted to the String "-1".
                Return -1
            End If

        End Get
    End Property

    Private countMovementsInRevision As IDictionary(Of Revision, Integer)
    ''' <summary>
    ''' Replaces the movement counts used by the revision jumps; the new dictionary must hold every
    ''' revision, or the lookups there throw KeyNotFoundException.
    ''' </summary>
    Public WriteOnly Property setCountMovements() As IDictionary(Of Revision, Integer)
        Set(ByVal value As IDictionary(Of Revision, Integer))
            countMovementsInRevision = value
        End Set
    End Property

    Public Property PausePct() As Integer
        Set(ByVal value As Integer)
            Me.mPausePct = value
        End Set
        Get
            Return Me.mPausePct
        End Get
    End Property

    Public Property PauseStyle() As EnumPauseStyle
        Set(ByVal value As EnumPauseStyle)
            Me.mPauseStyle = value
        End Set
        Get
            Return Me.mPauseStyle
        End Get
    End Property

    Public Property FixedPauseSize() As Integer
        Set(ByVal value As Integer)
            Me.mFixedPauseSize = value
        End Set
        Get
            Return Me.mFixedPauseSize
        End Get
    End Property

    ''' <summary>
    ''' Neither helper checks bounds, so callers test the revision count first.
    ''' </summary>
    Private Sub NextRevision()
        mCurrentRevisionNumber = mCurrentRevisionNumber + 1
    End Sub

    Private Sub PreviousRevision()
        mCurrentRevisionNumber = mCurrentRevisionNumber - 1
    End Sub

    ''' <summary>
    ''' Sets up all state, then has the reader fill the tables, revisions, fragments and statistics
    ''' before any playback call.
    ''' </summary>
    Public Sub New(ByVal changeEventsFileName As String, ByVal sNotationFileName As String, ByVal revisionAnalysisFileName As String, ByVal statusLogger As IStatusLogger, ByVal loggerVersion As String, Optional ByVal pauseStyle As EnumPauseStyle = EnumPauseStyle.FIXED, Optional ByVal pausePct As Integer = 100, Optional ByVal fixedPauseSize As Integer = 150)

        mStatusLogger = statusLogger
        mTimer = New Timer()
        mPauseStyle = pauseStyle
        mPausePct = pausePct
        mFixedPauseSize = fixedPauseSize
        mRevisionAnalysisFileName = revisionAnalysisFileName
        revisionList = New List(Of Revision)
        readerFactory = New ReaderFactory()
        revisions = New Dictionary(Of Long, Revision)
        Me.countMovementsInRevision = New Dictionary(Of Revision, Integer)
        mAnalysisParameterHeaderTable = New Dictionary(Of String, String)
        mAnalysisParameterDescriptionTable = New Dictionary(Of String, String)
        mIndexTable = New Dictionary(Of String, String)
        mFragments = New List(Of Fragment)
        Me.statistics = New Dictionary(Of EnumStatistics, IDictionary(Of Long, Long))

        mStatusLogger.Log("Start parsing input documents...")
        ' The reader type is chosen from the event file name and the logger version.
        Dim reader As IReader = readerFactory.CreateReader(changeEventsFileName, loggerVersion)
        reader.Read(changeEventsFileName, sNotationFileName, revisionAnalysisFileName, mAnalysisParameterHeaderTable, mAnalysisParameterDescriptionTable, mIndexTable, revisions, mFragments, statistics, statusLogger)

        mStatusLogger.Log("End of parsing input documents")

        ' The cursor starts before the first event of revision 0, so the first forward step lands
        ' on event 0.
        mCurrentRevisionNumber = 0
        mCurrentRevisionEventNumber = -1

        mStatusLogger.Log("Calculating largest recurvise revision number...")
        Dim relNrLength As Integer
        ' Copies the revisions into revisionList in enumeration order and gives each a movement
        ' count of 0; the counts are keyed by the Revision object.
        For Each rev As Revision In revisions.Values
            revisionList.Add(rev)
            relNrLength = rev.RelativeNumber.Length
            If relNrLength > mMaxRevisionRelNrLength Then
                mMaxRevisionRelNrLength = relNrLength
            End If
            countMovementsInRevision.Add(rev, 0)
        Next

        mStatusLogger.Log("Ready")
    End Sub

    Public Sub JumpToNextEvent()
        ' Stopping first lets a manual step cancel any automatic playback.
        Me.mTimer.Stop()
        Me.NextEvent()
        ' Sends the event under the cursor after the step; at the final event of the last revision
        ' the cursor doesn't move, so the same event is sent again.
        NotifyObservers(EnumTypeEvent.NEXT_EVENT, Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents(Me.mCurrentRevisionEventNumber), CurrentRevision)
    End Sub

    Public Sub JumpToPreviousEvent()
        Me.mTimer.Stop()
        Me.PreviousEvent()
        NotifyObservers(EnumTypeEvent.PREVIOUS_EVENT, Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents(Me.mCurrentRevisionEventNumber), CurrentRevision)
    End Sub

    Private Sub NextEvent()
        ' At the last event, the cursor moves to event 0 of the next revision, or the timer stops
        ' if there is none; NEXT_REVISION is sent in both cases, with no event.
        If Me.mCurrentRevisionEventNumber = Me.revisionList(Me.mCurrentRevisionNumber).Count - 1 Then
            If Me.mCurrentRevisionNumber < Me.revisionList.Count - 1 Then
                Me.NextRevision()
                Me.mCurrentRevisionEventNumber = 0
            Else
                Me.mTimer.Stop()
            End If
            NotifyObservers(EnumTypeEvent.NEXT_REVISION, Nothing, CurrentRevision)
        Else
            ' Example: from -1 the cursor moves to 0.
            Me.mCurrentRevisionEventNumber = Me.mCurrentRevisionEventNumber + 1
        End If
        mStatusLogger.Log("Fwd:" & Me.mCurrentRevisionEventNumber)

    End Sub

    Private Sub PreviousEvent()
        ' At event 0 of the first revision, or before it, the timer only stops and no notification
        ' is sent.
        If Me.mCurrentRevisionEventNumber <= 0 Then
            If Me.mCurrentRevisionNumber > 0 Then
                Me.PreviousRevision()
                ' Stepping back lands on the last event of the previous revision.
                Me.mCurrentRevisionEventNumber = Me.revisionList(Me.mCurrentRevisionNumber).Count - 1
                NotifyObservers(EnumTypeEvent.PREVIOUS_REVISION, Nothing, CurrentRevision)
            Else
                Me.mTimer.Stop()
            End If
        Else
            Me.mCurrentRevisionEventNumber = Me.mCurrentRevisionEventNumber - 1
        End If
        mStatusLogger.Log("Rew:" & Me.mCurrentRevisionEventNumber)
    End Sub

    Public Sub Play()
        Me.mTimer.Stop()
        ' The mode is set before SetInterval, which reads it to choose the pause.
        Me.controlPlay = EnumVideoFunctions.FORWARD
        Me.SetInterval()
        Me.mTimer.Start()
    End Sub

    Public Sub FullText()
        Me.mTimer.Stop()
        Me.controlPlay = EnumVideoFunctions.FULL_TEXT
        ' The revision is set first, because CurrentRevisionEventCount reads the revision under
        ' the cursor.
        Me.mCurrentRevisionNumber = Me.RevisionCount - 1
        Me.mCurrentRevisionEventNumber = Me.CurrentRevisionEventCount - 1
        ' Observers get the controller's own revisions dictionary, not a copy.
        NotifyObservers(EnumTypeEvent.FULL_TEXT, revisions, CurrentRevision)
    End Sub

    Private Sub mTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTimer.Tick
        Select Case Me.controlPlay
            Case EnumVideoFunctions.FORWARD
                Me.NextEvent()
                ' NextEvent stops the timer at the end of the session; then no event is sent and
                ' the timer stays stopped.
                If Me.mTimer.Enabled Then
                    NotifyObservers(EnumTypeEvent.NEXT_EVENT, Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents(Me.mCurrentRevisionEventNumber), CurrentRevision)
                    Me.SetInterval()
                End If
            Case EnumVideoFunctions.FWD_REV
                ' JumpToNextRevision stops the timer, which restarts only if the revision changed,
                ' so playback by revision ends at the last revision.
                Dim nrCurrentRevision As Integer = Me.mCurrentRevisionNumber
                Me.JumpToNextRevision()
                If Me.mCurrentRevisionNumber <> nrCurrentRevision Then
                    Me.SetInterval()
                    Me.mTimer.Start()
                End If
            Case EnumVideoFunctions.REW_REV
                ' The same check going back ends playback at revision 0.
                Dim nrCurrentRevision As Integer = Me.mCurrentRevisionNumber
                Me.JumpToPreviousRevision()
                If Me.mCurrentRevisionNumber <> nrCurrentRevision Then
                    Me.SetInterval()
                    Me.mTimer.Start()
                End If
            Case EnumVideoFunctions.REWIND
                Me.PreviousEvent()
                If Me.mTimer.Enabled Then
                    NotifyObservers(EnumTypeEvent.PREVIOUS_EVENT, Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents(Me.mCurrentRevisionEventNumber), CurrentRevision)
                    Me.SetInterval()
                End If
        End Select
    End Sub

    Public Sub Reset()
        mTimer.Stop()
        Me.controlPlay = EnumVideoFunctions.RESET
        Me.mCurrentRevisionNumber = 0
        ' Unlike the constructor, Reset puts the cursor on event 0, not before it.
        Me.mCurrentRevisionEventNumber = 0
        NotifyObservers(EnumTypeEvent.RESET, Nothing, CurrentRevision)
    End Sub

    Public Sub JumpToPreviousRevision()
        Me.mTimer.Stop()

        Dim previousRevisionEventNumber As Integer = Me.mCurrentRevisionEventNumber
        ' Whichever revision the cursor ends in, it ends on event 0.
        Me.mCurrentRevisionEventNumber = 0

        If Me.mCurrentRevisionNumber = Me.revisionList.Count - 1 Then
            ' Past event 0 the cursor goes back to the start of the same revision. At event 0 it
            ' steps back a whole revision, unless this is the first.
            If previousRevisionEventNumber > 0 Then
                ' The payload is an Integer: the cursor index plus 1 minus the revision's movement
                ' count. Example: from event 4 with 1 movement, 4 + 1 - 1 = 4.
                NotifyObservers(EnumTypeEvent.PREVIOUS_REVISION, (previousRevisionEventNumber + 1 - Me.countMovementsInRevision.Item(Me.revisionList(Me.mCurrentRevisionNumber))), CurrentRevision)
            ElseIf Me.mCurrentRevisionNumber > 0 Then
                Me.PreviousRevision()
                ' After stepping back, the payload is the earlier revision's event count minus its
                ' movement count. Example: 12 - 2 = 10.
                NotifyObservers(EnumTypeEvent.PREVIOUS_REVISION, (Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents.Count - Me.countMovementsInRevision.Item(Me.revisionList(Me.mCurrentRevisionNumber))), CurrentRevision)
            End If
        Else


            If previousRevisionEventNumber > 0 Then

                NotifyObservers(EnumTypeEvent.PREVIOUS_REVISION, (previousRevisionEventNumber + 1 - Me.countMovementsInRevision.Item(Me.revisionList(Me.mCurrentRevisionNumber))), CurrentRevision)
            ElseIf Me.mCurrentRevisionNumber > 0 Then
                Me.PreviousRevision()
                Console.WriteLine(Me.mCurrentRevisionNumber)
                NotifyObservers(EnumTypeEvent.PREVIOUS_REVISION, (Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents.Count - Me.countMovementsInRevision.Item(Me.revisionList(Me.mCurrentRevisionNumber))), CurrentRevision)

            End If

            mStatusLogger.Log("Rew:" & previousRevisionEventNumber)
        End If
    End Sub

    Public Sub RewindRevisions()
        Me.mTimer.Stop()
        ' Each REW_REV tick steps back one revision, and the pause is the time elapsed within the
        ' revision.
        Me.controlPlay = EnumVideoFunctions.REW_REV
        Me.SetInterval()
        Me.mTimer.Start()
    End Sub

    Public Sub PlayRevisions()
        Me.mTimer.Stop()
        Me.controlPlay = EnumVideoFunctions.FWD_REV
        Me.SetInterval()
        Me.mTimer.Start()
    End Sub

    Public Sub Pause()
        Me.mTimer.Stop()
    End Sub

    Public Sub Rewind()
        Me.mTimer.Stop()
        Me.controlPlay = EnumVideoFunctions.REWIND
        Me.SetInterval()
        Me.mTimer.Start()
    End Sub

    Public Sub JumpToNextRevision()
        Me.mTimer.Stop()
        Dim previousRevisionEventNumber As Integer = Me.mCurrentRevisionEventNumber
        If Me.mCurrentRevisionNumber < Me.revisionList.Count - 1 Then
            Me.NextRevision()
            Me.mCurrentRevisionEventNumber = 0
            ' The cursor was at revision 0, event 0 or before it. Example: 10 events with 1 movement
            ' gives 10 - 1 - 1 = 8. Otherwise, from event 3 the result is 10 - 3 - 1 = 6.
            If Me.mCurrentRevisionNumber - 1 = 0 And previousRevisionEventNumber <= 0 Then
                NotifyObservers(EnumTypeEvent.NEXT_REVISION, (Me.revisionList(Me.mCurrentRevisionNumber - 1).getInputEvents.Count - 1 - Me.countMovementsInRevision.Item(Me.revisionList(Me.mCurrentRevisionNumber - 1))), CurrentRevision)
            Else
                NotifyObservers(EnumTypeEvent.NEXT_REVISION, (Me.revisionList(Me.mCurrentRevisionNumber - 1).getInputEvents.Count - previousRevisionEventNumber - Me.countMovementsInRevision.Item(Me.revisionList(Me.mCurrentRevisionNumber - 1))), CurrentRevision)

            End If
            mStatusLogger.Log("Rew:" & Me.mCurrentRevisionEventNumber)
        ElseIf Me.mCurrentRevisionNumber = Me.revisionList.Count - 1 Then
            ' At the last revision the cursor moves to its last event. Example: 10 events,
            ' starting from event 3 with 0 movements, gives a payload of 10 - 3 - 0 = 7.
            Me.mCurrentRevisionEventNumber = Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents.Count - 1
            NotifyObservers(EnumTypeEvent.NEXT_REVISION, (Me.revisionList(Me.mCurrentRevisionNumber).getInputEvents.Count - previousRevisionEventNumber - Me.countMovementsInRevision.Item(Me.revisionList(Me.mCurrentRevisionNumber))), CurrentRevision)
        End If
    End Sub

    Private Function NextInterval() As Long
        Select Case Me.controlPlay
            Case EnumVideoFunctions.REWIND
                ' Before the first event there is nothing to go back over, which gives 1.
                If Me.mCurrentRevisionEventNumber >= 0 Then Return Me.StatisticValues(EnumStatistics.PauseSize)(CurrentRevisionEvent.StartTime)
            Case EnumVideoFunctions.FORWARD
                ' At the final event of the final revision there is no next pause, so this case
                ' falls through to 1.
                If (Not ((Me.mCurrentRevisionEventNumber = Me.CurrentRevisionEventCount - 1) And (Me.mCurrentRevisionNumber = Me.RevisionCount - 1))) Then
                    Dim activePauseSize As IDictionary(Of Long, Long) = Me.StatisticValues(EnumStatistics.PauseSize)
                    ' Keys and values are copied into parallel lists, so a position in one finds
                    ' the matching pause in the other.
                    Dim pauseTimes As New ArrayList(DirectCast(activePauseSize.Keys, System.Collections.ICollection))
                    Dim pauses As New ArrayList(DirectCast(activePauseSize.Values, System.Collections.ICollection))
                    ' Before the first event, that is the pause before event 0.
                    If Me.mCurrentRevisionEventNumber < 0 Then Return pauses(0)
                    ' IndexOf returns -1 for a start time that isn't a key, which makes the next
                    ' line use position 0. Example: keys 100, 250, 400 and start time 250 give
                    ' index 1, so pauses(2) is used.
                    Dim indexCurrentEvent As Integer = pauseTimes.IndexOf(CurrentRevisionEvent.StartTime)
                    ' Events at one time share a key, so the last key can come before the last event.
                    Return pauses(Math.Min(indexCurrentEvent + 1, pauses.Count - 1))
                End If
            Case EnumVideoFunctions.REW_REV
                ' Time elapsed from the revision's start to the current event.
                If Me.mCurrentRevisionEventNumber >= 0 Then Return (CurrentRevisionEvent.StartTime - CurrentRevision.StartTime)
            Case EnumVideoFunctions.FWD_REV
                If (Not (Me.mCurrentRevisionEventNumber = Me.CurrentRevisionEventCount - 1 And Me.mCurrentRevisionNumber = Me.RevisionCount - 1)) Then
                    ' The time left until the revision ends, counted from its start before the
                    ' first event.
                    If Me.mCurrentRevisionEventNumber < 0 Then Return (CurrentRevision.EndTime - CurrentRevision.StartTime)
                    Return (CurrentRevision.EndTime - CurrentRevisionEvent.StartTime)
                End If
        End Select
        ' Fallback for any mode not listed and for every case whose guard fails.
        Return 1
    End Function

    Private Sub SetInterval()
        If Me.mPauseStyle = EnumPauseStyle.FIXED Then
            Me.mTimer.Interval = Me.mFixedPauseSize
        Else
            ' Scales the pause by the percentage and keeps at least 1 ms, because a Windows Forms
            ' Timer rejects intervals below 1. Example: 300 * 50 / 100 = 150, while 1 * 50 / 100 =
            ' 0.5 rounds to 0 and is raised to 1.
            Me.mTimer.Interval = Math.Max(CInt(Me.NextInterval() * Me.mPausePct / 100), 1)
        End If
    End Sub

    Public Event Progress As ProgressEventHandler

    Public Delegate Sub ProgressEventHandler(ByVal Progress As Integer, ByVal total As Integer, ByVal message As String)

End Class
