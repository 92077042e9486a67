<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The sample sessions under tests/samples, and copies of them with edits.</summary>
Module Samples

    ''' <summary>
    ''' Builds samples/&lt;folder&gt;/session&lt;suffix&gt; under the test's base directory; for
    ''' example, SamplePath("full", "-endnotation.xml") ends in
    ''' samples\full\session-endnotation.xml, and the default suffix gives the main session file.
    ''' </summary>
    Public Function SamplePath(ByVal folder As String, Optional ByVal suffix As String = ".xml") As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "samples", folder, "session" & suffix)
    End Function

    ''' <summary>Copies a sample session to a new folder, replacing text in one of its files.</summary>
    Public Function EditedSample(ByVal folder As String, ByVal suffix As String, ByVal oldText As String, ByVal newText As String) As String
        ' A random name under the temp folder gives each call a folder of its own, so copies made
        ' by earlier calls are never overwritten.
        Dim target As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(target)
        ' Every file of the sample folder is copied, so the companion files stay beside the edited
        ' one and can still be found by their suffixes.
        For Each file As String In Directory.GetFiles(Path.GetDirectoryName(SamplePath(folder)))
            System.IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
        Next
        Dim edited As String = Path.Combine(target, "session" & suffix)
        Dim text As String = System.IO.File.ReadAllText(edited)
        ' Fails the test when oldText is absent, so an edit that would change nothing is caught;
        ' Replace then changes every occurrence, not just the first.
        Assert.Contains(oldText, text)
        System.IO.File.WriteAllText(edited, text.Replace(oldText, newText))
        ' Always returns the main session file, whichever suffix was edited, so callers can take
        ' its directory to reach the other copies.
        Return Path.Combine(target, "session.xml")
    End Function

    ''' <summary>
    ''' Runs action and answers each message box that it shows with the button named answer;
    ''' returns how many boxes there were.
    ''' </summary>
    Public Function AnswerMessages(ByVal answer As String, ByVal action As Action) As Integer
        ' Holds each box already clicked, so a box still open on a later tick is not clicked
        ' twice; its size is the returned count.
        Dim answered As New HashSet(Of Form)
        ' The Windows Forms timer ticks on the UI thread's message loop, so it can fire while
        ' action is waiting inside a message box.
        Dim answerer As New Timer With {.Interval = 50}
        AddHandler answerer.Tick, Sub()
                                      ' ToList takes a snapshot, because clicking a button closes
                                      ' its form and changes OpenForms during the loop.
                                      For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(form) form.GetType().Name = "MessageBoxForm").ToList()
                                          If answered.Add(box) Then
                                              box.Controls.OfType(Of Button).Single(Function(button) button.Text = answer).PerformClick()
                                          End If
                                      Next
                                  End Sub
        answerer.Start()
        Try
            action()
        Finally
            ' Stopped in Finally even when action throws, so the timer cannot answer boxes shown
            ' by later tests.
            answerer.Stop()
        End Try
        Return answered.Count
    End Function

    ''' <summary>Runs action and answers the file dialog that it opens with fileName.</summary>
    Public Sub ChooseFile(ByVal fileName As String, ByVal action As Action)
        Dim answerer As New Timer With {.Interval = 50}
        AddHandler answerer.Tick, Sub()
                                      Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(form) form.GetType().Name = "DialogForm")
                                      If dialog IsNot Nothing Then
                                          ' Stopping before touching the dialog means only the
                                          ' first dialog found is answered.
                                          answerer.Stop()
                                          ' The exact ComboBox type and the missing "(*." pattern
                                          ' pick the file-name box rather than the file-type
                                          ' filter box.
                                          dialog.Controls.OfType(Of ComboBox).Single(Function(box) box.GetType() Is GetType(ComboBox) AndAlso Not box.Text.Contains("(*.")).Text = fileName
                                          dialog.Controls.OfType(Of Button).Single(Function(button) button.Text = "Open").PerformClick()
                                      End If
                                  End Sub
        answerer.Start()
        action()
    End Sub

    ''' <summary>
    ''' Opens a sample with its end-notation and revision-analysis files and a default status
    ''' logger.
    ''' </summary>
    Public Function Controller(ByVal folder As String) As Play.DataController
        Return New Play.DataController(SamplePath(folder), SamplePath(folder, "-endnotation.xml"), SamplePath(folder, "-revisionanalysis.xml"), New Play.DefaultStatusLogger, "none")
    End Function

End Module
