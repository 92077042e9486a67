Imports Play

Public Class PlaybackTests

    Private Shared Sub Click(ByVal label As Label)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(label, {EventArgs.Empty})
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
        toolbar.tsbNextRev.PerformClick()
        Assert.Equal("Hello world", text())
        Assert.True(toolbar.tsbReset.Enabled)

        ' Play steps event by event on the timer, 150 ms apart, to the end of the session.
        toolbar.tsbPlay.PerformClick()
        Dim until As Date = Date.Now.AddSeconds(10)
        Do While toolbar.tsbPlay.Enabled AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.Equal("Hello!", text())

        ' The close labels hide a view and the toolbar; the replay window's menu shows them again.
        Click(toolbar.lblClose)
        Click(notation.lblClose)
        Assert.False(toolbar.Visible)
        Assert.False(notation.Visible)
        Dim menu As ToolStripMenuItem = CType(replay.MainMenuStrip.Items(0), ToolStripMenuItem)
        Dim toolbarItem As ToolStripItem = menu.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(item) Not item.Checked AndAlso item.Tag Is toolbar)
        toolbarItem.PerformClick()
        Assert.True(toolbar.Visible)
        replay.Close()
    End Sub

End Class
