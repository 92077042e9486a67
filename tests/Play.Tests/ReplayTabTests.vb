Imports Microsoft.Win32
Imports Play

Public Class ReplayTabTests

    Private Shared Function NewReplayTab() As ReplayTab
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Return New ReplayTab
    End Function

    Private Shared Sub Validate(ByVal box As Control)
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New System.ComponentModel.CancelEventArgs})
    End Sub

    <Fact>
    Public Sub TheFirstStartWritesTheDefaultSettingsAndTheMenuListsRecentFiles()
        Registry.CurrentUser.DeleteSubKeyTree("Software\inputlog", False)
        Registry.CurrentUser.CreateSubKey("Software\inputlog\recent").SetValue("1", "C:\data\essay.idf")
        Dim tab As ReplayTab = NewReplayTab()

        Assert.Equal(1, AnswerMessages("No", Sub() tab.Show()))
        Dim settings As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\inputlog\settings")
        Assert.EndsWith("\", CStr(settings.GetValue("default path")))
        Assert.Equal("0", CStr(settings.GetValue("openTab")))
        Assert.True(tab.mnuFileRecent1.Visible)
        Assert.Equal("&1 essay.idf", tab.mnuFileRecent1.Text)
        Assert.False(tab.mnuFileRecent2.Visible)
        tab.Close()
    End Sub

    <Fact>
    Public Sub PlayChecksItsInputThenOpensTheReplay()
        Dim tab As ReplayTab = NewReplayTab()
        AnswerMessages("No", Sub() tab.Show())
        Dim play As Action = Sub() tab.btnPlayPlay.PerformClick()

        Assert.Equal(1, AnswerMessages("OK", play))
        tab.txtPlayOpenPath.Text = SamplePath("full", ".idf")
        tab.txtPlayChangeEventPath.Text = SamplePath("full")
        tab.txtPlayEndNotationPath.Text = SamplePath("full", "-endnotation.xml")
        tab.txtPlayOrigRevAnalysisPath.Text = SamplePath("full", "-revisionanalysis.xml")
        tab.radPlayCustomRevAnalysis.Checked = True
        Assert.Equal(1, AnswerMessages("OK", play))
        tab.radPlayOrigRevAnalysis.Checked = True

        ' A speed that is not a number is refused and cleared.
        tab.cmbPlayPauses.Text = "fast"
        Assert.Equal(1, AnswerMessages("OK", Sub() Validate(tab.cmbPlayPauses)))
        Assert.Equal("", tab.cmbPlayPauses.Text)
        Assert.Equal(1, AnswerMessages("OK", play))
        tab.cmbPlayPercentage.Text = "50%"
        Assert.Equal(0, AnswerMessages("OK", Sub() Validate(tab.cmbPlayPercentage)))
        Assert.True(tab.radPlayPercentage.Checked)

        For Each view As CheckBox In {tab.chkPlayViewEventByEvent, tab.chkPlayViewRevByRev, tab.chkPlayViewGraph, tab.chkPlayViewParam}
            view.Checked = False
        Next
        Assert.Equal(1, AnswerMessages("OK", play))
        Assert.Empty(Application.OpenForms.OfType(Of ReplayForm))

        tab.chkPlayViewGraph.Checked = True
        Assert.Equal(0, AnswerMessages("OK", play))
        Dim replay As ReplayForm = Application.OpenForms.OfType(Of ReplayForm).Single()
        Assert.IsType(Of ChartForm)(replay.MdiChildren.Single())
        replay.Close()
        tab.Close()
    End Sub

End Class
