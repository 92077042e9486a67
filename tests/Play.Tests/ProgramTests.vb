Imports Play

Public Class ProgramTests

    Private Class StartProbe
        Inherits Play.My.MyApplication
        Public Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub TheProgramStartsWithReplayTab()
        ' ReplayTab loads its icons from the working directory, where the program starts.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Dim main As Form = New StartProbe().CreateMainForm()
        Assert.IsType(Of ReplayTab)(main)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub AReplayOpensTheChosenViewsAndTheToolbar()
        Dim replay As New ReplayForm(SamplePath("full"), SamplePath("full", "-endnotation.xml"), SamplePath("full", "-revisionanalysis.xml"), EnumView.All, EnumPauseStyle.FIXED, 100, 150, "none")
        ' Each event is counted while it is read and again while the Word view builds the text,
        ' then each revision, fragment and header: 10 * 2 + 5 + 6 + 7.
        Assert.Equal(38, ReplayForm.getStatus())
        replay.Show()
        Application.DoEvents()
        Dim views As Form() = replay.MdiChildren
        Assert.Equal({GetType(WordForm), GetType(NotationForm), GetType(ChartForm), GetType(MatrixForm)}, views.Select(Function(view) view.GetType()).ToArray())
        Assert.True(views.All(Function(view) view.Visible))
        Dim toolbar As Form = replay.OwnedForms.Single()
        Assert.IsType(Of PlayToolbar)(toolbar)
        Assert.True(toolbar.Visible)

        replay.Close()
        Assert.True(views.All(Function(view) view.IsDisposed))
        Assert.False(toolbar.Visible)
    End Sub

End Class
