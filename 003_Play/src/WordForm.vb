' Rebuilds document text in an embedded word-processor control and replays it on command. On
' construction the form loads a document and registers with the DataController as an observer. It
' then writes every input event of every revision into the control, counts the movements per
' revision and rewinds to the start. After that, NotifyChange routes each replay command to a
' stepping method of the control. The field steps tracks how many events are applied, and amount
' holds the total, so full text and reset move by the difference.
#Region "Imports"

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms

#End Region 'Imports

Public Class WordForm
    Inherits BorderlessSizeableForm
    Implements IObserver

#Region " fields "

    Private dataController As DataController
    ''' <summary>
    ''' Total input events written by buildCompleteText, which fullText uses as the end position.
    ''' </summary>
    Private amount As Integer = 0
    ''' <summary>
    ''' Events currently applied in the control; revision jumps change it by the count they receive.
    ''' </summary>
    Private steps As Integer = 0
    Private countMovementsInRevision As IDictionary(Of Revision, Integer)

#End Region 'Fields

#Region " Form Functions"

    Private Sub Word_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WinWordControl1.CloseControl()
    End Sub

    ''' <summary>
    ''' Makes two passes over the revisions: the first counts all events for the progress message,
    ''' and the second writes them. For example, revisions with 3 and 2 events give "step 1 of 5"
    ''' through "step 5 of 5", then rewindAll(5).
    ''' </summary>
    Private Sub buildCompleteText()


        Dim revisions As IDictionary(Of Long, Revision) = dataController.getRevisions

        countMovementsInRevision = New Dictionary(Of Revision, Integer)

        Dim amountOfEventsInAllRevisions As Integer
        For Each someRevision As Revision In revisions.Values
            amountOfEventsInAllRevisions += someRevision.InputEvents.Count
        Next someRevision

        Dim amountOfMovementsInRevision As Integer
        For Each someRevision As Revision In revisions.Values

            amountOfMovementsInRevision = 0

            For Each someInputEvent As InputEvent In someRevision.getInputEvents
                amountOfMovementsInRevision += showEvent(someInputEvent)
                amount += 1
                ReplayForm.updateStatus(1, "Building text step " & amount & " of " & amountOfEventsInAllRevisions)
            Next someInputEvent

            ' Dictionary.Add throws if the same Revision object occurs twice among the values.
            countMovementsInRevision.Add(someRevision, amountOfMovementsInRevision)

        Next someRevision

        WinWordControl1.checkSelection()
        ' Rewinds by the whole event count so the control matches steps at zero.
        WinWordControl1.rewindAll(amount)
        dataController.setCountMovements = countMovementsInRevision

    End Sub

#End Region 'Form Functions

#Region " Operations "

    ''' <summary>
    ''' The observer is registered before the text is built, and dataController must already be
    ''' assigned.
    ''' </summary>
    Private Sub LoadThis()

        WinWordControl1.LoadDocument("D:\TI3\Stage Example\Replay\EmptyDoc.doc")
        WinWordControl1.disableMenus()
        Me.Height = 500
        Me.Width = 500
        dataController.AddObserver(Me)
        buildCompleteText()

    End Sub

    ''' <summary>
    ''' change converts implicitly to Integer for revision jumps, and unlisted event kinds are
    ''' ignored.
    ''' </summary>
    Public Sub NotifyChange(ByVal typeOfEvent As EnumTypeEvent, ByVal change As Object, ByVal revisions As Object) Implements IObserver.NotifyChange

        Select Case typeOfEvent
            Case EnumTypeEvent.NEXT_EVENT
                nextStep()
            Case EnumTypeEvent.RESET
                reset()
            Case EnumTypeEvent.FULL_TEXT
                fullText()
            Case EnumTypeEvent.PREVIOUS_EVENT
                previousEvent(change)
            Case EnumTypeEvent.PREVIOUS_REVISION
                stepBackRevision(change)
            Case EnumTypeEvent.NEXT_REVISION
                stepNextRevision(change)
            Case Else
        End Select

    End Sub

    Private Sub stepNextRevision(ByVal amount As Integer)

        ' A zero-length jump returns without calling the control or changing steps.
        If amount = 0 Then
            Return
        End If

        WinWordControl1.stepNextRevision(amount)
        steps += amount

    End Sub

    Private Sub stepBackRevision(ByVal amount As Integer)

        If amount = 0 Then
            Return
        End If

        WinWordControl1.stepBackRevision(amount)
        steps -= amount

    End Sub

    Private Sub nextStep()

        WinWordControl1.stepForward()
        steps += 1

    End Sub

    Private Sub previousEvent(ByVal inputEvent As InputEvent)

        WinWordControl1.stepBack()
        steps -= 1

    End Sub

    Private Sub fullText()

        ' Moves forward only by the events not yet applied, for example amount 5 and steps 2 gives
        ' 3.
        WinWordControl1.fullText(amount - steps)
        steps = amount

    End Sub

    Private Sub reset()

        WinWordControl1.rewindAll(steps)
        steps = 0

    End Sub

    ''' <summary>
    ''' Returns the movement count from WriteText, which buildCompleteText sums, and flags Selection
    ''' events in the last argument.
    ''' </summary>
    Private Function showEvent(ByVal inputEvent As InputEvent)

        Return WinWordControl1.WriteText(inputEvent.CursorPosition, _
            inputEvent.RangeLength, inputEvent.FormattedText, _
            inputEvent.Content, inputEvent.DocumentLength, TypeOf (inputEvent) Is Selection)

    End Function

#End Region 'Operations

#Region " Construction and Destruction "

    Public Sub New(ByVal controller As DataController)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dataController = controller
        ' LoadThis runs only after dataController is set, because it uses the controller.
        LoadThis()

    End Sub

#End Region 'Construction and Destruction

    Private Sub lblClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Visible = False
        ' Throws InvalidCastException if the MDI parent is not a ReplayForm.
        CType(MdiParent, ReplayForm).updateMenu(Me)
    End Sub

End Class
