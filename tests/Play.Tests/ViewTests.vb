Imports Play

Public Class ViewTests

    ''' <summary>
    ''' Exposes the protected mouse handlers of BorderlessSizeableForm, so a press, moves and
    ''' release can be simulated; the release happens at the last move, so moves must not be empty.
    ''' </summary>
    Private Class Drag
        Inherits BorderlessSizeableForm
        Public Sub Mouse(ByVal down As Point, ByVal ParamArray moves As Point())
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, down.X, down.Y, 0))
            For Each move As Point In moves
                OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, move.X, move.Y, 0))
            Next
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, moves.Last.X, moves.Last.Y, 0))
        End Sub
    End Class

    <Fact>
    Public Sub AViewMovesAndResizesWithTheMouse()
        Dim view As New Drag
        view.Show()
        view.Bounds = New Rectangle(100, 100, 300, 200)

        ' A drag from (50,50) to (80,70) is an offset of (30,20), moving the form from (100,100)
        ' to (130,120) at the same size.
        view.Mouse(New Point(50, 50), New Point(80, 70))
        Assert.Equal(New Rectangle(130, 120, 300, 200), view.Bounds)

        ' A press at x=299, at the right edge of a 300-wide form, resizes instead; moving 50
        ' pixels right widens it to 350.
        view.Mouse(New Point(299, 100), New Point(349, 100))
        Assert.Equal(New Rectangle(130, 120, 350, 200), view.Bounds)
        ' Dragging far past the screen stops at a width of 600.
        view.Mouse(New Point(349, 100), New Point(2000, 100))
        Assert.Equal(600, view.Width)
        view.Close()
    End Sub

    ''' <summary>
    ''' Renders the chart to a temp file at 500 by 500 and gathers every distinct ARGB colour in it,
    ''' pixel by pixel.
    ''' </summary>
    Private Shared Function Colours(ByVal chart As ChartForm) As ISet(Of Integer)
        Dim file As String = Path.GetTempFileName()
        chart.SaveChart(file, 500, 500)
        Dim found As New HashSet(Of Integer)
        Using image As New Bitmap(file)
            For x As Integer = 0 To image.Width - 1
                For y As Integer = 0 To image.Height - 1
                    found.Add(image.GetPixel(x, y).ToArgb())
                Next
            Next
        End Using
        Return found
    End Function

    <Fact>
    Public Sub TheChartPaintsTheStatisticsAndANarrowedRange()
        Dim chart As New ChartForm(Controller("full"))
        chart.Show()
        Dim statistics As Color() = {Color.Red, Color.Blue, Color.LimeGreen, Color.Yellow}

        Assert.Superset(New HashSet(Of Integer)(statistics.Select(Function(c) c.ToArgb())), Colours(chart))

        ' Narrowing the range to 1–5 s must still show the first two statistic colours; no colour
        ' is checked for absence.
        chart.cmbRangeMin.SelectedItem = "0:00:01"
        chart.cmbRangeMax.SelectedItem = "0:00:05"
        Assert.Superset(New HashSet(Of Integer)(statistics.Take(2).Select(Function(c) c.ToArgb())), Colours(chart))
        ' The save button puts the chart in the user's documents folder.
        Dim saved As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Graph.png")
        ' Deleting first means the Exists check proves that this click wrote the file.
        System.IO.File.Delete(saved)
        chart.btnSave.PerformClick()
        Assert.True(System.IO.File.Exists(saved))
        chart.Close()
    End Sub

    <Fact>
    Public Sub TheRevisionBarMarksTheRevisionsInTheRange()
        Dim chart As New ChartForm(Controller("full"))
        chart.Show()
        chart.cmbRangeMin.SelectedItem = "0:00:03"
        chart.cmbRangeMax.SelectedItem = "0:00:05"
        Dim file As String = Path.GetTempFileName()
        chart.SaveChart(file, chart.pnlChart.ClientSize.Height, chart.pnlChart.ClientSize.Width)
        Using image As New Bitmap(file)
            Dim black As Func(Of Integer, Integer, Boolean) = Function(x, y) image.GetPixel(x, y).ToArgb() = Color.Black.ToArgb()
            ' The x axis is the top one of the two long black lines that frame the revision bar.
            Dim lines As List(Of Integer) = Enumerable.Range(0, image.Height).Where(Function(y) Enumerable.Range(0, image.Width).Count(Function(x) black(x, y)) > image.Width \ 2).ToList()
            Dim axis As Integer = lines(0)
            ' The first and last black pixels on the axis row are the ends of the time axis.
            Dim left As Integer = Enumerable.Range(0, image.Width).First(Function(x) black(x, axis))
            Dim right As Integer = Enumerable.Range(0, image.Width).Last(Function(x) black(x, axis))
            ' The revision marks are the red pixels ten rows below the axis, so each mark must be
            ' one pixel wide for the count to be exact.
            Dim marks As Integer() = Enumerable.Range(0, image.Width).Where(Function(x) image.GetPixel(x, axis + 10).ToArgb() = Color.Red.ToArgb()).ToArray()
            ' The revisions at 3.5 s and 4.7 s, on a range from 3 s to 5 s.
            Assert.Equal(2, marks.Length)
            ' On a 3–5 s range, 3.5 s lies at (3.5 − 3) / 2 = 1/4 of the axis and 4.7 s at 1.7 / 2
            ' = 17/20, each with a tolerance of two pixels.
            Assert.InRange(marks(0), left + (right - left) \ 4 - 2, left + (right - left) \ 4 + 2)
            Assert.InRange(marks(1), left + (right - left) * 17 \ 20 - 2, left + (right - left) * 17 \ 20 + 2)
        End Using
        chart.Close()
    End Sub

    <Fact>
    Public Sub TheNewColumnDialogRefusesEmptyAndTakenNames()
        Dim matrix As New MatrixForm(Controller("full"))
        Dim dialog As New NewColumnDialogBox(matrix, 1, "", "")
        dialog.Show()
        ' With an empty name, OK must leave the dialog without an OK result.
        dialog.btnOK.PerformClick()
        Assert.NotEqual(DialogResult.OK, dialog.DialogResult)
        ' "Pause" is already a column header, so this name is refused too.
        dialog.txtColumnName.Text = "Pause"
        dialog.btnOK.PerformClick()
        Assert.NotEqual(DialogResult.OK, dialog.DialogResult)
        dialog.txtColumnName.Text = "Fluency"
        dialog.txtDescription.Text = "Characters per minute"
        dialog.btnOK.PerformClick()
        Assert.Equal(DialogResult.OK, dialog.DialogResult)
        Assert.Equal("Fluency", dialog.ColumnName)
        Assert.Equal("Characters per minute", dialog.Description)

        ' For column 2, which is already called "Pause", keeping that name is accepted, unlike the
        ' same name for a new column above.
        Dim rename As New NewColumnDialogBox(matrix, 2, "Pause", "Pause before the revision (ms)")
        rename.Show()
        rename.btnOK.PerformClick()
        Assert.Equal(DialogResult.OK, rename.DialogResult)
    End Sub

    <Fact>
    Public Sub TheParameterMatrixSavesAnAnalysisThatLoadsBack()
        ' Replacing "<session" with itself makes an unchanged copy in a fresh temp folder, so the
        ' save writes beside that copy and the shared samples stay untouched.
        Dim folder As String = Path.GetDirectoryName(EditedSample("full", ".xml", "<session", "<session"))
        Dim matrix As New MatrixForm(New DataController(Path.Combine(folder, "session.xml"), Path.Combine(folder, "session-endnotation.xml"), Path.Combine(folder, "session-revisionanalysis.xml"), New DefaultStatusLogger, "none"))
        matrix.Show()

        ' Saving shows exactly one message box, which is answered with OK.
        Assert.Equal(1, AnswerMessages("OK", Sub() matrix.btnSave.PerformClick()))
        Dim saved As String = Path.Combine(folder, "session-revisionanalysis0.xml")
        ' Loading the saved analysis back must give five revisions, the "Pause" header for
        ' pausetime, and sequence numbers 0 to 4 in order.
        Dim reloaded As New DataController(Path.Combine(folder, "session.xml"), Path.Combine(folder, "session-endnotation.xml"), saved, New DefaultStatusLogger, "none")
        Assert.Equal(5, reloaded.RevisionCount)
        Assert.Equal("Pause", reloaded.AnalysisParameterHeaderTable("pausetime"))
        Assert.Equal({0, 1, 2, 3, 4}, reloaded.getRevisions.Values.Select(Function(revision) revision.SequenceNumber).ToArray())
        matrix.Close()
    End Sub

    ''' <summary>Names the column in the next column dialog that opens, and presses OK.</summary>
    Private Shared Sub AnswerColumnDialog(ByVal name As String)
        ' The timer must start before the click that opens the dialog, because the assertions run
        ' as soon as that click returns.
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick, Sub()
                                    Dim dialog As NewColumnDialogBox = Application.OpenForms.OfType(Of NewColumnDialogBox).FirstOrDefault()
                                    If dialog IsNot Nothing Then
                                        answer.Stop()
                                        dialog.txtColumnName.Text = name
                                        dialog.btnOK.PerformClick()
                                    End If
                                End Sub
        answer.Start()
    End Sub

    <Fact>
    Public Sub TheParameterMatrixGainsANewColumn()
        Dim matrix As New MatrixForm(Controller("full"))
        matrix.Show()
        AnswerColumnDialog("Fluency")
        matrix.btnNewColumn.PerformClick()

        ' The first custom column gets the grid name CustomParameter0 and carries the chosen name
        ' as its header, after which the name is no longer available.
        Assert.Equal("Fluency", matrix.DataGrid.Columns("CustomParameter0").HeaderText)
        Assert.False(matrix.checkColumnNameAvailable("Fluency"))
        matrix.Close()
    End Sub

    <Fact>
    Public Sub ARenamedColumnIsShownAndHiddenUnderItsNewName()
        Dim matrix As New MatrixForm(Controller("full"))
        Dim column As DataGridViewColumn = matrix.DataGrid.Columns("pausetime")
        AnswerColumnDialog("Pause before")
        ' OnColumnHeaderMouseDoubleClick is protected, so it is invoked by reflection; row −1 with
        ' two clicks stands for a double-click on the pausetime header, which opens the rename
        ' dialog that the timer answers.
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(matrix.DataGrid, {New DataGridViewCellMouseEventArgs(column.Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})

        Assert.Equal("Pause before", column.HeaderText)
        ' The View menu item takes the new name, and clicking it hides the column.
        matrix.mnuView.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(item) item.Text = "Pause before").PerformClick()
        Assert.Equal(False, column.Visible)
        ' The drop-down is closed before the form, which was never shown, is disposed.
        matrix.mnuView.HideDropDown()
        matrix.Dispose()
    End Sub

End Class
