''' <summary>
''' A toolbar window that drives revision replay through a DataController and shows the controller's
''' position back. The constructor registers it as the controller's observer, and each NotifyChange
''' rereads the controller to set which buttons are enabled and which sequence number the revision
''' combo box shows. Button clicks call the controller's play, rewind, jump, reset and pause
''' methods, while the radio buttons and two list boxes write the pause style, percentage and fixed
''' pause size to it. Choosing a sequence number in the combo box walks the controller there with
''' repeated revision jumps, using a map built in Load and the jumping flag to keep the combo
''' handler detached meanwhile. Image buttons swap between normal and pressed bitmaps from a
''' dictionary loaded once at construction.
''' </summary>
Public Class PlayToolbar
    Implements IObserver

    ''' <summary>
    ''' Used both to read the replay position and to issue commands; the constructor registers this
    ''' toolbar as its observer.
    ''' </summary>
    Private mDataController As DataController
    ''' <summary>
    ''' Last fixed pause size taken from lstFixedPauseSizes, put back into that list when its
    ''' selection is cleared; it starts as the controller's FixedPauseSize.
    ''' </summary>
    Private selectedPause As Integer
    ''' <summary>
    ''' Last percentage taken from lstPercentages, restored the same way when that list's selection
    ''' is cleared; it starts as the controller's PausePct.
    ''' </summary>
    Private selectedPct As Integer
    Dim startupPath As String
    ''' <summary>
    ''' Keyed by the file name with its leading backslash, exactly as appended to the startup path,
    ''' so every key used by the handlers below is one of the constructor's names.
    ''' </summary>
    Dim images As IDictionary(Of String, Bitmap)

    ''' <summary>
    ''' Maps each sequence number in cmbCurrRevNr to an absolute revision number; it stays empty
    ''' until Load fills it.
    ''' </summary>
    Dim finalRevisionBySeqNr As IDictionary(Of Integer, Integer)
    ''' <summary>
    ''' True while cmbCurrRevNr_SelectedIndexChanged jumps, so the notifications of each step leave
    ''' its handler detached.
    ''' </summary>
    Private jumping As Boolean

    Public Sub New(ByVal dataController As DataController)
        mDataController = dataController
        mDataController.AddObserver(Me)
        InitializeComponent()

        startupPath = Application.StartupPath
        images = New Dictionary(Of String, Bitmap)
        ' A missing file gets a blank 33 by 33 bitmap, so every name still gets an entry and the
        ' lookups below never fail for want of a file.
        For Each imgSource As String In {"\forward.png", "\forwardPressed.png", "\playRevisions.png", "\playRevisionsPressed.png", "\pause.png", "\pausePressed.png", "\fullText.png", "\fullTextPressed.png", "\reset.png", "\resetPressed.png", "\rewind.png", "\rewindPressed.png", "\rewindRevisions.png", "\rewindRevisionsPressed.png", "\previousRevision.png", "\previousRevisionPressed.png", "\nextRevision.png", "\nextRevisionPressed.png", "\modusC.png", "\modusCpressed.png", "\modusR.png", "\modusRpressed.png", "\toggleMinimize.png", "\toggleMinimizePressed.png", "\toggleMaximize.png", "\toggleMaximizePressed.png"}
            If Not IO.File.Exists(startupPath & imgSource) Then
                images.Add(imgSource, New Bitmap(33, 33))
            Else
                images.Add(imgSource, New Bitmap(startupPath & imgSource))
            End If
        Next
        tsbPlay.Image = images("\forward.png")
        tsbPlayByRev.Image = images("\playRevisions.png")
        tsbPause.Image = images("\pause.png")
        tsbFullText.Image = images("\fullText.png")
        tsbReset.Image = images("\reset.png")
        tsbRewind.Image = images("\rewind.png")
        tsbRewByRev.Image = images("\rewindRevisions.png")
        tsbPrevRev.Image = images("\previousRevision.png")
        tsbNextRev.Image = images("\nextRevision.png")
        tsbTogglePlayStyle.Image = images("\modusR.png")
        tsbToggleView.Image = images("\toggleMinimize.png")

        ' Seeding both remembered values from the controller means a cleared list selection
        ' restores the controller's current setting.
        selectedPct = mDataController.PausePct
        selectedPause = mDataController.FixedPauseSize
        ' Setting Checked on a radio raises that radio's CheckedChanged handler, so the handler's
        ' writes to the controller and its list enabling also run here, during construction.
        If mDataController.PauseStyle = EnumPauseStyle.FIXED Then
            ' Fixed pauses other than the normal 150 ms keep their size under the fixed radio.
            If mDataController.FixedPauseSize = 150 Then
                radPlayPauseNormal.Checked = True
            Else
                radPlayPauseFixed.Checked = True
            End If
        Else
            ' A percentage of exactly 100 in variable style shows as the original-timing radio;
            ' any other percentage selects the percentage radio.
            If mDataController.PausePct = 100 Then
                radPlayPauseOriginal.Checked = True
            Else
                radPlayPausePct.Checked = True
            End If
        End If

        ' Created here but filled in Load, once the revisions are read into the combo box.
        finalRevisionBySeqNr = New Dictionary(Of Integer, Integer)
    End Sub

    ''' <summary>
    ''' The event arguments are ignored; every notification rereads the controller's counters.
    ''' Example: RevisionCount 5, CurrentRevisionNumber 4, event 2 of CurrentRevisionEventCount 3
    ''' gives 4 &lt; 4 false and 2 &lt; 2 false, so the forward buttons are disabled, while 4 &gt; 0
    ''' keeps the backward buttons enabled.
    ''' </summary>
    Public Sub NotifyChange(ByVal typeOfEvent As EnumTypeEvent, ByVal change As Object, ByVal revisions As Object) Implements IObserver.NotifyChange
        EnableForwardButtons(mDataController.CurrentRevisionNumber < (mDataController.RevisionCount - 1) OrElse mDataController.CurrentRevisionEventNumber < (mDataController.CurrentRevisionEventCount - 1))
        ' Pause is enabled whenever either direction is still open, so it is off only when the
        ' position is both the first and the last.
        tsbPause.Enabled = (mDataController.CurrentRevisionNumber < (mDataController.RevisionCount - 1) OrElse mDataController.CurrentRevisionEventNumber < (mDataController.CurrentRevisionEventCount - 1) OrElse mDataController.CurrentRevisionNumber > 0 OrElse mDataController.CurrentRevisionEventNumber > 0)
        EnableBackwardButtons(mDataController.CurrentRevisionNumber > 0 OrElse mDataController.CurrentRevisionEventNumber > 0)

        ' The combo box is synced with the handler detached, so this update does not start a jump.
        ' During a jump the handler stays detached until the jump ends.
        RemoveHandler cmbCurrRevNr.SelectedIndexChanged, AddressOf cmbCurrRevNr_SelectedIndexChanged
        cmbCurrRevNr.SelectedItem = mDataController.CurrentRevision.SequenceNumber
        If Not jumping Then AddHandler cmbCurrRevNr.SelectedIndexChanged, AddressOf cmbCurrRevNr_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Reset, rewind by revision, previous revision and rewind always share one enabled state.
    ''' </summary>
    Private Sub EnableBackwardButtons(ByVal enabled As Boolean)
        tsbReset.Enabled = enabled
        tsbRewByRev.Enabled = enabled
        tsbPrevRev.Enabled = enabled
        tsbRewind.Enabled = enabled
    End Sub

    ''' <summary>
    ''' Full text, play by revision, next revision and play always share one enabled state.
    ''' </summary>
    Private Sub EnableForwardButtons(ByVal enabled As Boolean)
        tsbFullText.Enabled = enabled
        tsbPlayByRev.Enabled = enabled
        tsbNextRev.Enabled = enabled
        tsbPlay.Enabled = enabled
    End Sub

    ''' <summary>
    ''' Until the first notification arrives, only the forward buttons keep their designer state;
    ''' backward and pause start disabled.
    ''' </summary>
    Private Sub PlayToolBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initially set the number of revisions in the dropdown menu
        EnableBackwardButtons(False)
        tsbPause.Enabled = False

        ' With no revisions, both the combo box and the map stay empty.
        If mDataController.RevisionCount = 0 Then
            EnableBackwardButtons(False)
        Else
            ' A sequence number held by several revisions appears once in the combo box, and the
            ' map keeps the absolute number of the last such revision enumerated. Example:
            ' absolute revisions 3 and 4, both with sequence number 2, enumerated in that order,
            ' give 2 -> 4.
            For Each rev As Revision In mDataController.getRevisions.Values
                If Not cmbCurrRevNr.Items.Contains(rev.SequenceNumber) Then
                    cmbCurrRevNr.Items.Add(rev.SequenceNumber)
                End If
                If Not finalRevisionBySeqNr.ContainsKey(rev.SequenceNumber) Then
                    finalRevisionBySeqNr.Add(rev.SequenceNumber, rev.AbsoluteNumber)
                Else
                    finalRevisionBySeqNr.Item(rev.SequenceNumber) = rev.AbsoluteNumber
                End If
            Next
        End If

        ' The list items are strings, so the numbers are matched through CStr; setting a selection
        ' raises the list's handler, which writes the same value back to the controller.
        lstPercentages.SelectedItem = CStr(mDataController.PausePct)
        lstFixedPauseSizes.SelectedItem = CStr(mDataController.FixedPauseSize)

        ' The handler is wired with AddHandler rather than Handles so that it stays off while the
        ' items are added; filling the combo box therefore starts no jump.
        AddHandler cmbCurrRevNr.SelectedIndexChanged, AddressOf cmbCurrRevNr_SelectedIndexChanged
    End Sub

    '<summary>Sets the DataController to Reset Mode</summary>
    Private Sub tsbReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReset.Click
        mDataController.Reset()
    End Sub
    '<summary>Sets the DataController to Jump To Previous Revision Mode</summary>
    Private Sub tsbPrevRev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrevRev.Click
        ' This runs after the jump, so pause ends up disabled even if a notification from the jump
        ' enabled it.
        mDataController.JumpToPreviousRevision()
        tsbPause.Enabled = False
    End Sub
    '<summary>Sets the DataController to Rewind By Revision Mode</summary>
    Private Sub tsbRewByRev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRewByRev.Click
        mDataController.RewindRevisions()
    End Sub
    '<summary>Sets the DataController to Play Mode</summary>
    Private Sub tsbPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPlay.Click
        mDataController.Play()
    End Sub
    '<summary>Sets the DataController to Play By Revision Mode</summary>
    Private Sub tsbPlayByRev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPlayByRev.Click
        mDataController.PlayRevisions()
    End Sub
    '<summary>Sets the DataController to Jump To Next Revision Mode</summary>
    Private Sub tsbNextRev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNextRev.Click
        mDataController.JumpToNextRevision()
        ' Same order as the previous-revision click: pause ends disabled after a single jump.
        tsbPause.Enabled = False
    End Sub
    '<summary>Sets the DataController to Full Text Mode</summary>
    Private Sub tsbFullText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFullText.Click
        mDataController.FullText()
    End Sub
    '<summary>Sets the DataController to Rewind Mode</summary>
    Private Sub tsbRewind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRewind.Click
        mDataController.Rewind()
    End Sub
    '<summary>Sets the DataController to Pause Mode</summary>
    Private Sub tsbPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPause.Click
        ' Disabling comes before the call, so a notification raised by Pause can still re-enable
        ' it.
        tsbPause.Enabled = False
        mDataController.Pause()
    End Sub
    '<summary>Sets the Percentage's PausePct using the value selected in the listBox</summary>
    Private Sub lstPercentages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPercentages.SelectedIndexChanged
        If lstPercentages.SelectedItem IsNot Nothing Then
            ' The item is a string and is converted to Integer implicitly on assignment.
            selectedPct = lstPercentages.SelectedItem
            mDataController.PausePct = selectedPct
        Else
            ' When the selection is cleared, the last accepted percentage is reselected; that
            ' raises this handler again with an item, which writes the value to the controller.
            lstPercentages.SelectedItem = CStr(selectedPct)
        End If
    End Sub
    '<summary>Sets the FixedPauseSizes's FixedPauseSize using the value selected in the listbox</summary>
    Private Sub lstFixedPauseSizes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFixedPauseSizes.SelectedIndexChanged
        If lstFixedPauseSizes.SelectedItem IsNot Nothing Then
            ' Same implicit string-to-Integer conversion as the percentage list.
            selectedPause = lstFixedPauseSizes.SelectedItem
            mDataController.FixedPauseSize = selectedPause
        Else
            ' A cleared selection is refilled with the remembered size, which re-enters this
            ' handler and sends it to the controller.
            lstFixedPauseSizes.SelectedItem = CStr(selectedPause)
        End If
    End Sub
    '<summary>Sets the PauseStyle to Fixed PauseSize and Percentage to 100%</summary>
    Private Sub radPlayPauseNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayPauseNormal.CheckedChanged
        ' There is no Checked test here, so these values are written both when this radio is
        ' checked and when it is unchecked.
        mDataController.PauseStyle = EnumPauseStyle.FIXED
        mDataController.PausePct = 100
        mDataController.FixedPauseSize = 150
        lstPercentages.Enabled = False
        lstFixedPauseSizes.Enabled = False
    End Sub

    '<summary>Sets the PauseStyle to Variable PausePct if necessary and disables the Fixed PauseSize ListBox</summary>
    Private Sub radPlayPausePct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayPausePct.CheckedChanged
        ' This radio acts only when it becomes checked; when it is unchecked it just clears the
        ' list's text.
        If radPlayPausePct.Checked Then
            lstPercentages.Focus()
            mDataController.PauseStyle = EnumPauseStyle.VARIABLE
            ' An existing selection is adopted directly; otherwise the remembered percentage is
            ' reselected, and the list's own handler passes it to the controller.
            If lstPercentages.SelectedItem IsNot Nothing Then
                selectedPct = lstPercentages.SelectedItem
                mDataController.PausePct = selectedPct
            Else
                lstPercentages.SelectedItem = CStr(selectedPct)
            End If
            lstPercentages.Enabled = True
            lstFixedPauseSizes.Enabled = False
        Else
            lstPercentages.Text = ""
        End If
    End Sub
    '<summary>Sets the PauseStyle to variable and PausePct to 100%</summary>
    Private Sub radPlayPauseOriginal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayPauseOriginal.CheckedChanged
        ' Like the normal radio, this runs on both check and uncheck, writing variable style at
        ' 100 percent each time.
        mDataController.PauseStyle = EnumPauseStyle.VARIABLE
        mDataController.PausePct = 100
        lstPercentages.Enabled = False
        lstFixedPauseSizes.Enabled = False
    End Sub

    '<summary>Sets the PauseStyle and PausePct to Fixed PauseSize if necessary and disables the Variable PausePct ListBox</summary>
    Private Sub radPlayPauseFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayPauseFixed.CheckedChanged
        If radPlayPauseFixed.Checked Then
            lstFixedPauseSizes.Focus()
            mDataController.PauseStyle = EnumPauseStyle.FIXED
            ' The percentage is reset to 100 alongside the fixed style, as the normal radio does.
            mDataController.PausePct = 100
            ' An existing size selection is adopted; otherwise the remembered size is reselected,
            ' and lstFixedPauseSizes_SelectedIndexChanged sends it to the controller.
            If lstFixedPauseSizes.SelectedItem IsNot Nothing Then
                selectedPause = lstFixedPauseSizes.SelectedItem
                mDataController.FixedPauseSize = selectedPause
            Else
                lstFixedPauseSizes.SelectedItem = CStr(selectedPause)
            End If
            lstPercentages.Enabled = False
            lstFixedPauseSizes.Enabled = True
        Else
            lstFixedPauseSizes.Text = ""
        End If
    End Sub
    '<summary>Sets the DataController to Jump To Next or Prev Revision depending on the seqnumber selected in the Revision Listbox</summary>
    Private Sub cmbCurrRevNr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Detaching and raising jumping first means the NotifyChange calls made by each jump below
        ' update the combo box without re-entering this handler.
        RemoveHandler cmbCurrRevNr.SelectedIndexChanged, AddressOf cmbCurrRevNr_SelectedIndexChanged
        jumping = True
        Dim seqNumberSelected As Integer
        ' The selected item converts implicitly to Integer and must be a key of
        ' finalRevisionBySeqNr, which Load builds from the same revisions.
        seqNumberSelected = cmbCurrRevNr.SelectedItem
        ' Forward case, with the current revision at or below the target: step until they are
        ' equal, then make one more jump. If each jump advances by one, current 2 and target 4
        ' give jumps at 2 and 3, then one more, ending at 5.
        If mDataController.CurrentRevisionNumber < finalRevisionBySeqNr.Item(seqNumberSelected) + 1 Then
            ' The loop ends only once JumpToNextRevision has raised CurrentRevisionNumber to the
            ' target.
            While mDataController.CurrentRevisionNumber < finalRevisionBySeqNr.Item(seqNumberSelected)
                mDataController.JumpToNextRevision()
            End While
            mDataController.JumpToNextRevision()
        Else
            ' Backward case: step back until the current revision is target + 1. Example: current
            ' 7 and target 4 stop at 5, then take one more step back only if the position is
            ' inside that revision (event number above 0).
            While mDataController.CurrentRevisionNumber > finalRevisionBySeqNr.Item(seqNumberSelected) + 1
                mDataController.JumpToPreviousRevision()
            End While
            If mDataController.CurrentRevisionEventNumber > 0 Then
                mDataController.JumpToPreviousRevision()
            End If
        End If
        ' Notifications during the jumps set the combo box to the controller's current sequence
        ' number, so the chosen one is restored; the handler is still detached here, so this does
        ' not recurse.
        cmbCurrRevNr.SelectedItem = seqNumberSelected
        jumping = False
        ' The handler is reattached only after jumping is cleared, matching NotifyChange, which
        ' reattaches it only when no jump is running.
        AddHandler cmbCurrRevNr.SelectedIndexChanged, AddressOf cmbCurrRevNr_SelectedIndexChanged
    End Sub

    Private Sub tsbToggleView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbToggleView.Click
        ' A height of 56 is the collapsed size and 265 the expanded one; any other height counts
        ' as expanded and collapses to 56.
        If Me.Height = 56 Then
            Me.Height = 265
            tsbToggleView.Image = images("\toggleMaximize.png")

        Else
            Me.Height = 56
            tsbToggleView.Image = images("\toggleMinimize.png")
        End If
    End Sub
    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClose.Click
        ' When the owner is a ReplayForm, the toolbar is only hidden and the owner updates its
        ' menu, so this instance and its observer registration stay alive; otherwise the form is
        ' closed.
        If Owner IsNot Nothing AndAlso TypeOf Owner Is ReplayForm Then
            Me.Visible = False
            DirectCast(Owner, ReplayForm).updateMenu(Me)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub tsbTogglePlayStyle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbTogglePlayStyle.Click
        ' The button's Text, R or C, holds the mode; any text other than R switches to R.
        If tsbTogglePlayStyle.Text.Equals("R") Then
            tsbTogglePlayStyle.Text = "C"
            tsbTogglePlayStyle.Image = images("\modusC.png")
        Else
            tsbTogglePlayStyle.Text = "R"
            tsbTogglePlayStyle.Image = images("\modusR.png")
        End If
        ' In C mode the revision-step buttons show; in R mode rewind and play show. Pause, reset
        ' and full text are visible in both modes.
        tsbRewByRev.Visible = tsbTogglePlayStyle.Text.Equals("C")
        tsbPrevRev.Visible = tsbTogglePlayStyle.Text.Equals("C")
        tsbNextRev.Visible = tsbTogglePlayStyle.Text.Equals("C")
        tsbPlayByRev.Visible = tsbTogglePlayStyle.Text.Equals("C")
        tsbRewind.Visible = tsbTogglePlayStyle.Text.Equals("R")
        tsbPlay.Visible = tsbTogglePlayStyle.Text.Equals("R")
    End Sub

    ''' <summary>
    ''' The pressed image is shown on mouse down and restored on mouse up or on leave, so dragging
    ''' off the button does not leave it looking pressed. The button groups below all follow this
    ''' pattern.
    ''' </summary>
    Private Sub tsbPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPlay.MouseDown
        tsbPlay.Image = images("\forwardPressed.png")
    End Sub
    Private Sub tsbPlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPlay.MouseUp
        tsbPlay.Image = images("\forward.png")
    End Sub
    Private Sub tsbPlay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPlay.MouseLeave
        tsbPlay.Image = images("\forward.png")
    End Sub

    ''' <summary>
    ''' Same pressed and normal swap for pause; it changes only the image, whether or not the button
    ''' is enabled.
    ''' </summary>
    Private Sub tsbPause_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPause.MouseDown
        tsbPause.Image = images("\pausePressed.png")
    End Sub
    Private Sub tsbPause_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPause.MouseUp
        tsbPause.Image = images("\pause.png")
    End Sub
    Private Sub tsbPause_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPause.MouseLeave
        tsbPause.Image = images("\pause.png")
    End Sub

    ''' <summary>
    ''' Same swap for play by revision, which is visible only in C mode.
    ''' </summary>
    Private Sub tsbPlayByRev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPlayByRev.MouseDown
        tsbPlayByRev.Image = images("\playRevisionsPressed.png")
    End Sub
    Private Sub tsbPlayByRev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPlayByRev.MouseUp
        tsbPlayByRev.Image = images("\playRevisions.png")
    End Sub
    Private Sub tsbPlayByRev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPlayByRev.MouseLeave
        tsbPlayByRev.Image = images("\playRevisions.png")
    End Sub

    ''' <summary>
    ''' Same swap for rewind, which is visible only in R mode.
    ''' </summary>
    Private Sub tsbRewind_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbRewind.MouseDown
        tsbRewind.Image = images("\rewindPressed.png")
    End Sub
    Private Sub tsbRewind_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbRewind.MouseUp
        tsbRewind.Image = images("\rewind.png")
    End Sub
    Private Sub tsbRewind_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRewind.MouseLeave
        tsbRewind.Image = images("\rewind.png")
    End Sub

    Private Sub tsbRewByRev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbRewByRev.MouseDown
        tsbRewByRev.Image = images("\rewindRevisionsPressed.png")
    End Sub
    Private Sub tsbRewByRev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbRewByRev.MouseUp
        tsbRewByRev.Image = images("\rewindRevisions.png")
    End Sub
    Private Sub tsbRewByRev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRewByRev.MouseLeave
        tsbRewByRev.Image = images("\rewindRevisions.png")
    End Sub

    Private Sub tsbReset_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbReset.MouseDown
        tsbReset.Image = images("\resetPressed.png")
    End Sub
    Private Sub tsbReset_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbReset.MouseUp
        tsbReset.Image = images("\reset.png")
    End Sub
    Private Sub tsbReset_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbReset.MouseLeave
        tsbReset.Image = images("\reset.png")
    End Sub

    Private Sub tsbFullText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbFullText.MouseDown
        tsbFullText.Image = images("\fullTextPressed.png")
    End Sub
    Private Sub tsbFullText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbFullText.MouseUp
        tsbFullText.Image = images("\fullText.png")
    End Sub
    Private Sub tsbFullText_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFullText.MouseLeave
        tsbFullText.Image = images("\fullText.png")
    End Sub

    Private Sub tsbNextRev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbNextRev.MouseDown
        tsbNextRev.Image = images("\nextRevisionPressed.png")
    End Sub
    Private Sub tsbNextRev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbNextRev.MouseUp
        tsbNextRev.Image = images("\nextRevision.png")
    End Sub
    Private Sub tsbNextRev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNextRev.MouseLeave
        tsbNextRev.Image = images("\nextRevision.png")
    End Sub

    Private Sub tsbPrevRev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPrevRev.MouseDown
        tsbPrevRev.Image = images("\previousRevisionPressed.png")
    End Sub
    Private Sub tsbPrevRev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbPrevRev.MouseUp
        tsbPrevRev.Image = images("\previousRevision.png")
    End Sub
    Private Sub tsbPrevRev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrevRev.MouseLeave
        tsbPrevRev.Image = images("\previousRevision.png")
    End Sub

    ''' <summary>
    ''' The pressed image is chosen with the same height-56 test as the click. There is no MouseUp
    ''' handler; the click handler then sets the image for the new height.
    ''' </summary>
    Private Sub tsbToggleView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbToggleView.MouseDown
        If Me.Height = 56 Then
            tsbToggleView.Image = images("\toggleMinimizePressed.png")
        Else
            tsbToggleView.Image = images("\toggleMaximizePressed.png")
        End If
    End Sub

    ''' <summary>
    ''' Leaving restores the unpressed image that matches the current height.
    ''' </summary>
    Private Sub tsbToggleView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbToggleView.MouseLeave
        If Me.Height = 56 Then
            tsbToggleView.Image = images("\toggleMinimize.png")
        Else
            tsbToggleView.Image = images("\toggleMaximize.png")
        End If
    End Sub

    ''' <summary>
    ''' The pressed image follows the current mode text; the click that follows sets the unpressed
    ''' image for the new mode.
    ''' </summary>
    Private Sub tsbTogglePlayStyle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tsbTogglePlayStyle.MouseDown
        If tsbTogglePlayStyle.Text.Equals("R") Then
            tsbTogglePlayStyle.Image = images("\modusRpressed.png")
        Else
            tsbTogglePlayStyle.Image = images("\modusCpressed.png")
        End If
    End Sub

    ''' <summary>
    ''' Leaving restores the unpressed image for the current mode, so no pressed image remains.
    ''' </summary>
    Private Sub tsbTogglePlayStyle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbTogglePlayStyle.MouseLeave
        If tsbTogglePlayStyle.Text.Equals("R") Then
            tsbTogglePlayStyle.Image = images("\modusR.png")
        Else
            tsbTogglePlayStyle.Image = images("\modusC.png")
        End If
    End Sub

End Class
