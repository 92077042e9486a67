Imports Play

Public Class PlaybackTests

    ''' <summary>Raises a control's event as a user's click or slide does, through its On method.</summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal method As String)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the message loop, and so the playback timer, while condition holds, for at most ten seconds.</summary>
    Private Shared Sub PumpWhile(ByVal condition As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(10)
        Do While condition() AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub TheToolbarStepsTheWordAndNotationViews()
        Dim replay As New ReplayForm(SamplePath("full"), SamplePath("full", "-endnotation.xml"), SamplePath("full", "-revisionanalysis.xml"), EnumView.EventByEvent Or EnumView.RevByRev, EnumPauseStyle.FIXED, 100, 150, "none")
        replay.Show()
        Dim toolbar As PlayToolbar = replay.OwnedForms.OfType(Of PlayToolbar).Single()
        Dim word As WordForm = replay.MdiChildren.OfType(Of WordForm).Single()
        Dim notation As NotationForm = replay.MdiChildren.OfType(Of NotationForm).Single()
        Dim text As Func(Of String) = Function() word.WinWordControl1.Document.Content.Text
        Assert.Equal("", text())
        ' The next revision from the start shows the first revision, as it does after a reset.
        toolbar.tsbNextRev.PerformClick()
        Assert.Equal("Hello world", text())

        toolbar.tsbFullText.PerformClick()
        Assert.Equal("Hello!", text())
        Assert.False(toolbar.tsbPlay.Enabled)
        ' Fragments show with their brackets; the deleted " world" stays in the notation.
        Assert.Contains(" world", notation.rtfNotation.Text)
        Assert.Contains("{", notation.rtfNotation.Text)
        Assert.Contains("\red255\green0\blue0", notation.rtfNotation.Rtf)
        notation.chkColored.Checked = False
        Assert.DoesNotContain("\red255\green0\blue0", notation.rtfNotation.Rtf)
        Assert.DoesNotContain("1.1", notation.rtfNotation.Text)
        notation.chkUseRecNr.Checked = True
        Assert.Contains("1.1", notation.rtfNotation.Text)

        toolbar.tsbReset.PerformClick()
        Assert.Equal("", text())
        Assert.False(toolbar.tsbReset.Enabled)
        ' Reset undoes every step shown, also after single steps.
        replay.dataController.JumpToNextEvent()
        replay.dataController.JumpToNextEvent()
        toolbar.tsbReset.PerformClick()
        Assert.Equal("", text())
        toolbar.tsbNextRev.PerformClick()
        Assert.Equal("Hello world", text())
        Assert.True(toolbar.tsbReset.Enabled)

        ' Play steps event by event on the timer, 150 ms apart, to the end of the session.
        toolbar.tsbPlay.PerformClick()
        PumpWhile(Function() toolbar.tsbPlay.Enabled)
        Assert.Equal("Hello!", text())

        ' The close labels hide a view and the toolbar; the replay window's menu shows them again.
        Raise(toolbar.lblClose, "OnClick")
        Raise(notation.lblClose, "OnClick")
        Assert.False(toolbar.Visible)
        Assert.False(notation.Visible)
        Dim menu As ToolStripMenuItem = CType(replay.MainMenuStrip.Items(0), ToolStripMenuItem)
        Dim toolbarItem As ToolStripItem = menu.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(item) Not item.Checked AndAlso item.Tag Is toolbar)
        toolbarItem.PerformClick()
        Assert.True(toolbar.Visible)
        replay.Close()
    End Sub

    <Fact>
    Public Sub PlayFromTheStartWaitsTheSessionsOwnPauses()
        ' At 10 % the six seconds of the session take well under one.
        Dim replay As New ReplayForm(SamplePath("full"), SamplePath("full", "-endnotation.xml"), SamplePath("full", "-revisionanalysis.xml"), EnumView.EventByEvent, EnumPauseStyle.VARIABLE, 10, 150, "none")
        replay.Show()
        Dim toolbar As PlayToolbar = replay.OwnedForms.OfType(Of PlayToolbar).Single()
        toolbar.tsbPlay.PerformClick()
        PumpWhile(Function() toolbar.tsbPlay.Enabled)
        Assert.Equal("Hello!", replay.MdiChildren.OfType(Of WordForm).Single().WinWordControl1.Document.Content.Text)
        replay.Close()

        ' The last two events at one time.
        Dim sameTime As String = EditedSample("full", ".xml", "<time>6000</time>", "<time>5500</time>")
        Dim controller As New DataController(sameTime, Path.ChangeExtension(sameTime, Nothing) & "-endnotation.xml", Path.ChangeExtension(sameTime, Nothing) & "-revisionanalysis.xml", New DefaultStatusLogger, "none", EnumPauseStyle.VARIABLE, 10)
        controller.Play()
        PumpWhile(Function() controller.Running)
        Assert.Equal({4, 2}, {controller.CurrentRevisionNumber, controller.CurrentRevisionEventNumber})

        ' By revision, from the start too.
        replay = New ReplayForm(SamplePath("full"), SamplePath("full", "-endnotation.xml"), SamplePath("full", "-revisionanalysis.xml"), EnumView.EventByEvent, EnumPauseStyle.VARIABLE, 10, 150, "none")
        replay.Show()
        toolbar = replay.OwnedForms.OfType(Of PlayToolbar).Single()
        toolbar.tsbPlayByRev.PerformClick()
        PumpWhile(Function() toolbar.tsbPlayByRev.Enabled)
        Assert.Equal("Hello!", replay.MdiChildren.OfType(Of WordForm).Single().WinWordControl1.Document.Content.Text)
        replay.Close()
    End Sub

    <Fact>
    Public Sub RewindByRevisionStopsAtTheStart()
        Dim replay As New ReplayForm(SamplePath("full"), SamplePath("full", "-endnotation.xml"), SamplePath("full", "-revisionanalysis.xml"), EnumView.EventByEvent, EnumPauseStyle.FIXED, 100, 10, "none")
        replay.Show()
        Dim toolbar As PlayToolbar = replay.OwnedForms.OfType(Of PlayToolbar).Single()
        Dim controller As DataController = replay.dataController
        ' Rewinding before the first event stays there, at fixed and at variable pauses.
        controller.Rewind()
        PumpWhile(Function() controller.Running)
        Assert.Equal({0, -1}, {controller.CurrentRevisionNumber, controller.CurrentRevisionEventNumber})
        controller.PauseStyle = EnumPauseStyle.VARIABLE
        controller.Rewind()
        PumpWhile(Function() controller.Running)
        controller.RewindRevisions()
        PumpWhile(Function() controller.Running)
        Assert.Equal(0, controller.CurrentRevisionNumber)
        controller.PauseStyle = EnumPauseStyle.FIXED
        toolbar.tsbFullText.PerformClick()
        ' The first rewind stops at the start of the last revision; the second goes on to the start.
        For Each click As Integer In {1, 2}
            toolbar.tsbRewByRev.PerformClick()
            PumpWhile(Function() controller.Running)
        Next
        Assert.Equal({0, 0}, {controller.CurrentRevisionNumber, controller.CurrentRevisionEventNumber})
        Assert.Equal("", replay.MdiChildren.OfType(Of WordForm).Single().WinWordControl1.Document.Content.Text)
        replay.Close()
    End Sub

    Private Class RevisionSteps
        Implements IObserver
        Public Count As Integer
        Public Sub NotifyChange(ByVal typeOfEvent As EnumTypeEvent, ByVal change As Object, ByVal revisions As Object) Implements IObserver.NotifyChange
            If typeOfEvent = EnumTypeEvent.NEXT_REVISION Then Count += 1
        End Sub
    End Class

    <Fact>
    Public Sub TheRevisionBoxJumpsOnceAndShowsTheSequenceNumber()
        ' The last two revisions share sequence number 3.
        Dim changeLog As String = EditedSample("full", "-revisionanalysis.xml", "<seqnumber>4</seqnumber>", "<seqnumber>3</seqnumber>")
        Dim folder As String = Path.GetDirectoryName(changeLog)
        Dim replay As New ReplayForm(changeLog, Path.Combine(folder, "session-endnotation.xml"), Path.Combine(folder, "session-revisionanalysis.xml"), EnumView.EventByEvent, EnumPauseStyle.FIXED, 100, 150, "none")
        replay.Show()
        Dim toolbar As PlayToolbar = replay.OwnedForms.OfType(Of PlayToolbar).Single()
        Dim controller As DataController = replay.dataController

        toolbar.cmbCurrRevNr.SelectedItem = 2
        Assert.Equal({3, 0}, {controller.CurrentRevisionNumber, controller.CurrentRevisionEventNumber})
        Dim steps As New RevisionSteps
        controller.AddObserver(steps)
        toolbar.cmbCurrRevNr.SelectedItem = 3
        ' To the last revision, then to its last event, once.
        Assert.Equal(2, steps.Count)
        Assert.Equal({4, 2}, {controller.CurrentRevisionNumber, controller.CurrentRevisionEventNumber})

        toolbar.tsbReset.PerformClick()
        toolbar.tsbFullText.PerformClick()
        Assert.Equal(3, toolbar.cmbCurrRevNr.SelectedItem)
        replay.Close()
    End Sub

    <Fact>
    Public Sub TheTrackBarGoesNoFurtherBackThanTheFirstEvent()
        Dim controller As DataController = Samples.Controller("full")
        Dim chart As New ChartForm(controller)
        chart.Show()
        controller.JumpToNextEvent()
        chart.trkEvent.Value = chart.trkEvent.Minimum
        Raise(chart.trkEvent, "OnScroll")
        Assert.Equal({0, 0}, {controller.CurrentRevisionNumber, controller.CurrentRevisionEventNumber})
        chart.Close()
    End Sub

End Class
