''' <summary> a <see cref="Revision"/> represents a session, which is a collection of <see cref="InputEvent"/>s. </summary>
Public Class Revision
Implements INullable
    'Revision Attributes
    Private mStartTime As Long
    Private mEndTime As Long
    Private mAbsNr As Integer
    Private mSeqNr As Integer
    Private mRevType As EnumRevisionType
    ''' <summary>
    ''' Starts True and is cleared only by AddFragment; nothing sets it back to True.
    ''' </summary>
    Private mOpen As Boolean
    Private mRecNr As String

    ''' <summary> InputEvents </summary>
    Private mInputEvents As IList(Of InputEvent)
    ''' <summary>
    ''' Filled only through AddFragment; no property exposes it, so fragments matter here only for
    ''' the IsOpen decision.
    ''' </summary>
    Private mFragments As IList(Of Fragment)
    Private mParameters As IDictionary(Of String, String)

    ''' <summary> returns the number of events registered in the revision. </summary>
    Public ReadOnly Property Count() As Integer
        Get
            ' Counts input events only; fragments and parameters are not included.
            Return mInputEvents.Count
        End Get
    End Property

    ''' <summary>
    ''' Hands out the internal list itself, so changes made through it alter this revision, unlike
    ''' InputEvents, which returns a copy.
    ''' </summary>
    Public ReadOnly Property getInputEvents() As IList
        Get
            Return mInputEvents
        End Get
    End Property

	Public ReadOnly Property StartTime() As Long
		Get
			Return mStartTime
		End Get
	End Property
    Public ReadOnly Property EndTime() As Long
        Get
            Return mEndTime
        End Get
    End Property
    Public ReadOnly Property AbsoluteNumber() As Integer
        Get
            Return mAbsNr
        End Get
    End Property
    Public ReadOnly Property SequenceNumber() As Integer
        Get
            Return mSeqNr
        End Get
    End Property
    Public ReadOnly Property RelativeNumber() As String
        Get
            Return mRecNr
        End Get
    End Property
    Public ReadOnly Property Type() As EnumRevisionType
        Get
            Return mRevType
        End Get
    End Property
    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return mOpen
        End Get
    End Property

    ''' <summary>
    ''' Always False for this class; derived classes may override it.
    ''' </summary>
    Public Overridable ReadOnly Property IsNull() As Boolean Implements INullable.IsNull
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property Parameters() As IDictionary(Of String, String)
        Get
            Return mParameters
        End Get
    End Property
    Public ReadOnly Property InputEvents() As IList(Of InputEvent) 
        Get
            ' A fresh list is built on each call, so callers can add or remove items without
            ' touching the revision's own events.
            Return New List(Of InputEvent)(mInputEvents)
        End Get
    End Property

    ''' <summary>
    ''' constructor for VB6 interface only !
    ''' </summary>
    Public Sub New(ByVal startTime As Long, ByVal endTime As Long, ByVal absoluteNumber As Integer, ByVal sequenceNumber As Integer, ByVal recursiveNumber As String, ByVal revisionType As EnumRevisionType)
        mStartTime = startTime
        mEndTime = endTime
		mAbsNr = absoluteNumber
        mSeqNr = sequenceNumber
        mRecNr = recursiveNumber

        mInputEvents = New List(Of InputEvent)
        mParameters = New Dictionary(Of String, String)
        mFragments = New List(Of Fragment)
        mRevType = revisionType
        mOpen = True
    End Sub

	Public Sub AddInputEvent(ByVal inputEvent As InputEvent)
		mInputEvents.Add(inputEvent)
	End Sub

    Public Sub AddFragment(ByVal fragment As Fragment)
        mFragments.Add(fragment)
        ' The insertion test runs first and the deletion test only if it fails; the fragment is
        ' stored either way. For example, adding a fragment whose RevisionInserted has absolute
        ' number 5 and whose BreakInsertion is not null to revision 5 closes it.
        If fragment.RevisionInserted.AbsoluteNumber = mAbsNr AndAlso Not fragment.BreakInsertion.IsNull Then
            mOpen = False 'Revision is completed if the break insertion matches this revision
        ElseIf fragment.RevisionDeleted.AbsoluteNumber = mAbsNr AndAlso Not fragment.BreakDeletion.IsNull Then
            mOpen = False 'Revision is completed if the break deletion matches this revision
        End If
    End Sub


    Public Sub AddParameter(ByVal key As String, ByVal value As String)
		' Dictionary.Add throws on a duplicate key, so each parameter name can be added only once.
		mParameters.Add(key, value)
	End Sub

	Public Overrides Function ToString() As String
        ' With sequence 2, relative number "1.1" and absolute number 5, this gives "Revision 2,1.1
        ' (abs.: 5, type: " plus the enum member name and ")".
        Return "Revision " & mSeqNr & "," & mRecNr & " (abs.: " & mAbsNr & ", type: " & mRevType.ToString & ")"
    End Function

End Class
