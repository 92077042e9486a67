' Base for recorded input events; it holds six values fixed at construction and exposes them
' through read-only properties. DataController uses StartTime as the key into its pause statistics
' and to work out revision timings.
Imports System.Windows.Forms


Public MustInherit Class InputEvent
    ''' <summary>
    ''' Stores the arguments unchanged; none is checked.
    ''' </summary>
    Public Sub New(ByVal startTime As Long, ByVal documentLength As Long, ByVal rangeLength As Integer, ByVal cursorPosition As Long, ByVal content As String, ByVal formattedText As String)
        mStartTime = startTime
        mFormattedText = formattedText
        mRangeLength = rangeLength
        mDocumentLength = documentLength
        mContent = content
        mCursorPosition = cursorPosition
    End Sub

    Private mStartTime As Long
    Public ReadOnly Property StartTime() As Long
        Get
            Return mStartTime
        End Get
    End Property

    Private mFormattedText As String
    Public ReadOnly Property FormattedText() As String
        Get
            Return mFormattedText
        End Get
    End Property

    ''' <summary>
    ''' RangeLength is an Integer, while the other lengths and the position are Long.
    ''' </summary>
    Private mRangeLength As Integer
    Public ReadOnly Property RangeLength() As Integer
        Get
            Return mRangeLength
        End Get
    End Property

    Private mDocumentLength As Long
    Public ReadOnly Property DocumentLength() As Long
        Get
            Return mDocumentLength
        End Get
    End Property

    Private mCursorPosition As Long
    Public ReadOnly Property CursorPosition() As Long
        Get
            Return mCursorPosition
        End Get
    End Property

    Private mContent As String
    Public ReadOnly Property Content() As String
        Get
            Return mContent
        End Get
    End Property

End Class
