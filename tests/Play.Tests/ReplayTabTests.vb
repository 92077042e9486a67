Imports Microsoft.Win32
Imports Play

''' <summary>
''' Drives ReplayTab through its controls against the real registry keys under
''' HKEY_CURRENT_USER\Software\inputlog. These tests write settings and recent files there, so they
''' share that state.
''' </summary>
Public Class ReplayTabTests

    Private Shared Function NewReplayTab() As ReplayTab
        ' Set before each construction, because the form's icons are loaded relative to the
        ' working directory.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Return New ReplayTab
    End Function

    ''' <summary>A shown ReplayTab, with the first-start question, if it comes, answered No.</summary>
    Private Shared Function ShownReplayTab() As ReplayTab
        Dim tab As ReplayTab = NewReplayTab()
        ' Answers any message box with No while Show runs. The result of AnswerMessages, compared
        ' with 0 or 1 below, counts the boxes it answered.
        AnswerMessages("No", Sub() tab.Show())
        Return tab
    End Function

    Private Shared Sub Validate(ByVal box As Control)
        ' Raises Validating through the protected OnValidating, as leaving the box would, without
        ' needing focus.
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New System.ComponentModel.CancelEventArgs})
    End Sub

    <Fact>
    Public Sub TheFirstStartWritesTheDefaultSettingsAndTheMenuListsRecentFiles()
        ' The False argument lets the delete pass when the key is absent. This gives a first start
        ' with exactly one recent file.
        Registry.CurrentUser.DeleteSubKeyTree("Software\inputlog", False)
        Registry.CurrentUser.CreateSubKey("Software\inputlog\recent").SetValue("1", "C:\data\essay.idf")
        Dim tab As ReplayTab = NewReplayTab()

        ' The first start asks one question, then writes the default path, ending in a backslash,
        ' and openTab "0".
        Assert.Equal(1, AnswerMessages("No", Sub() tab.Show()))
        Dim settings As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\inputlog\settings")
        Assert.EndsWith("\", CStr(settings.GetValue("default path")))
        Assert.Equal("0", CStr(settings.GetValue("openTab")))
        Assert.True(tab.mnuFileRecent1.Visible)
        ' The menu shows the accelerator and the file name only, without its folder. There is one
        ' entry, so the second item stays hidden.
        Assert.Equal("&1 essay.idf", tab.mnuFileRecent1.Text)
        Assert.False(tab.mnuFileRecent2.Visible)
        tab.Close()
    End Sub

    <Fact>
    Public Sub PlayChecksItsInputThenOpensTheReplay()
        Dim tab As ReplayTab = ShownReplayTab()
        Dim play As Action = Sub() tab.btnPlayPlay.PerformClick()

        ' With nothing filled in, Play shows one box and opens nothing.
        Assert.Equal(1, AnswerMessages("OK", play))
        tab.txtPlayOpenPath.Text = SamplePath("full", ".idf")
        tab.txtPlayChangeEventPath.Text = SamplePath("full")
        tab.txtPlayEndNotationPath.Text = SamplePath("full", "-endnotation.xml")
        tab.txtPlayOrigRevAnalysisPath.Text = SamplePath("full", "-revisionanalysis.xml")
        tab.radPlayCustomRevAnalysis.Checked = True
        ' Even with every path set, choosing the custom analysis is refused once more. Switching
        ' back to the original analysis comes next.
        Assert.Equal(1, AnswerMessages("OK", play))
        tab.radPlayOrigRevAnalysis.Checked = True

        ' A speed that is not a number is refused and cleared.
        tab.cmbPlayPauses.Text = "fast"
        ' A non-numeric speed gives one box and clears the text, so the following Play is refused
        ' too.
        Assert.Equal(1, AnswerMessages("OK", Sub() Validate(tab.cmbPlayPauses)))
        Assert.Equal("", tab.cmbPlayPauses.Text)
        Assert.Equal(1, AnswerMessages("OK", play))
        tab.cmbPlayPercentage.Text = "50%"
        ' A percentage with its % sign is accepted silently and selects the percentage option.
        Assert.Equal(0, AnswerMessages("OK", Sub() Validate(tab.cmbPlayPercentage)))
        Assert.True(tab.radPlayPercentage.Checked)
        ' Another speed option can be picked after a percentage.
        tab.radPlayNormal.Checked = True
        Assert.True(tab.radPlayNormal.Checked)

        For Each view As CheckBox In {tab.chkPlayViewEventByEvent, tab.chkPlayViewRevByRev, tab.chkPlayViewGraph, tab.chkPlayViewParam}
            view.Checked = False
        Next
        ' With every view unchecked, Play is refused and no ReplayForm opens.
        Assert.Equal(1, AnswerMessages("OK", play))
        Assert.Empty(Application.OpenForms.OfType(Of ReplayForm))

        tab.chkPlayViewGraph.Checked = True
        ' The chart alone is enough: the replay opens with ChartForm as its only MDI child.
        Assert.Equal(0, AnswerMessages("OK", play))
        Dim replay As ReplayForm = Application.OpenForms.OfType(Of ReplayForm).Single()
        Assert.IsType(Of ChartForm)(replay.MdiChildren.Single())
        replay.Close()
        tab.Close()
    End Sub

    <Fact>
    Public Sub ATypedSpeedReachesTheReplayAndItsToolbar()
        Dim tab As ReplayTab = ShownReplayTab()
        ' Choosing the sample .idf in the browse dialog fills the path boxes for its companion
        ' files.
        ChooseFile(SamplePath("full", ".idf"), Sub() tab.btnPlayBrowse.PerformClick())
        tab.chkPlayViewEventByEvent.Checked = False
        tab.chkPlayViewRevByRev.Checked = False
        tab.chkPlayViewParam.Checked = False
        ' Picks a speed option, types its value and plays.
        Dim play As Func(Of RadioButton, ComboBox, String, ReplayForm) = Function(radio, box, value)
                                                                             radio.Checked = True
                                                                             box.Text = value
                                                                             Validate(box)
                                                                             tab.btnPlayPlay.PerformClick()
                                                                             Return Application.OpenForms.OfType(Of ReplayForm).Single()
                                                                         End Function

        ' "300" reaches the controller as a fixed pause of 300 and selects "300" in the toolbar's
        ' list.
        Dim replay As ReplayForm = play(tab.radPlayPauses, tab.cmbPlayPauses, "300")
        Dim toolbar As PlayToolbar = replay.OwnedForms.OfType(Of PlayToolbar).Single()
        Assert.Equal(300, replay.dataController.FixedPauseSize)
        Assert.Equal("300", toolbar.lstFixedPauseSizes.SelectedItem)
        replay.Close()

        ' "150%" becomes a pause percentage of 150, and the toolbar lists it without the % sign.
        replay = play(tab.radPlayPercentage, tab.cmbPlayPercentage, "150%")
        toolbar = replay.OwnedForms.OfType(Of PlayToolbar).Single()
        Assert.Equal(150, replay.dataController.PausePct)
        Assert.Equal("150", toolbar.lstPercentages.SelectedItem)
        replay.Close()
        tab.Close()
    End Sub

    <Fact>
    Public Sub BrowsingAnotherSessionTakesItsOwnAnalysis()
        Dim tab As ReplayTab = ShownReplayTab()
        ChooseFile(SamplePath("full", ".idf"), Sub() tab.btnPlayBrowse.PerformClick())
        Assert.Equal(SamplePath("full", "-revisionanalysis.xml"), tab.txtPlayOrigRevAnalysisPath.Text)

        tab.radPlayCustomRevAnalysis.Checked = True
        ' Browsing replaces the analysis path with the new session's own analysis, even while the
        ' custom option is chosen.
        ChooseFile(SamplePath("plus", ".idf"), Sub() tab.btnPlayBrowse.PerformClick())
        Assert.Equal(SamplePath("plus", "-revisionanalysis.xml"), tab.txtPlayOrigRevAnalysisPath.Text)
        tab.Close()
    End Sub

    <Fact>
    Public Sub ARecentFileOpensWithItsCompanionFiles()
        ' Recent entry 1 points at the full sample. openMRU and openTab are written as Long values
        ' and reset to 0 at the end, so later tests start as before.
        Registry.CurrentUser.CreateSubKey("Software\inputlog\recent").SetValue("1", SamplePath("full", ".idf"))
        Dim settings As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\inputlog\settings")
        settings.SetValue("openMRU", 1L)
        settings.SetValue("openTab", 1L)
        Dim tab As ReplayTab = ShownReplayTab()

        ' Opening the recent file fills the companion paths from the sample's name, so Play then
        ' succeeds without any box.
        tab.mnuFileRecent1.PerformClick()
        Assert.Equal(SamplePath("full", "-endnotation.xml"), tab.txtPlayEndNotationPath.Text)
        Assert.Equal(0, AnswerMessages("OK", Sub() tab.btnPlayPlay.PerformClick()))
        Application.OpenForms.OfType(Of ReplayForm).Single().Close()
        settings.SetValue("openMRU", 0L)
        settings.SetValue("openTab", 0L)
        tab.Close()
    End Sub

End Class
