Imports Play

''' <summary>
''' Runs the reader families over the sample sessions, checks how the factory picks among them, and
''' feeds each of them broken data. Every reader must give the same revisions, fragments, headers
''' and statistics.
''' </summary>
Public Class ReaderTests

    ''' <summary>
    ''' Holds the collections that IReader.Read is given. Headers, Descriptions, Indexes and
    ''' Revisions start as Nothing, while Fragments and Statistics start empty. The asserts on the
    ''' first four therefore rely on Read assigning them.
    ''' </summary>
    Public Class Result
        Public Headers, Descriptions, Indexes As IDictionary(Of String, String)
        Public Revisions As IDictionary(Of Long, Revision)
        Public Fragments As IList(Of Fragment) = New List(Of Fragment)
        Public Statistics As IDictionary(Of EnumStatistics, IDictionary(Of Long, Long)) = New Dictionary(Of EnumStatistics, IDictionary(Of Long, Long))
    End Class

    ''' <summary>
    ''' Builds the type "Play." &amp; name from the assembly that defines IReader and calls its
    ''' parameterless constructor, so InlineData can name readers as strings. For a name that is not
    ''' there, GetType returns Nothing and CreateInstance throws.
    ''' </summary>
    Private Shared Function NewReader(ByVal name As String) As IReader
        Return CType(Activator.CreateInstance(GetType(IReader).Assembly.GetType("Play." & name)), IReader)
    End Function

    ''' <summary>
    ''' The companion files come from the change log's folder under the fixed names
    ''' session-endnotation.xml and session-revisionanalysis.xml, not from the change log's own
    ''' name. An edited change log only reads if its folder holds files with those names.
    ''' </summary>
    Private Shared Function Read(ByVal reader As IReader, ByVal changeLog As String) As Result
        Dim r As New Result
        Dim folder As String = Path.GetDirectoryName(changeLog)
        reader.Read(changeLog, Path.Combine(folder, "session-endnotation.xml"), Path.Combine(folder, "session-revisionanalysis.xml"), r.Headers, r.Descriptions, r.Indexes, r.Revisions, r.Fragments, r.Statistics, New DefaultStatusLogger)
        Return r
    End Function

    ''' <summary>
    ''' Four readers, two for each sample folder. Every row must meet the same expected numbers, so
    ''' the families stay interchangeable.
    ''' </summary>
    <Theory>
    <InlineData("FullCppReaderAdapter", "full")>
    <InlineData("PlusCppReaderAdapter", "plus")>
    <InlineData("FullReader", "full")>
    <InlineData("PlusReader", "plus")>
    Public Sub EachReaderFamilyReadsTheSampleSession(ByVal reader As String, ByVal folder As String)
        Dim r As Result = Read(NewReader(reader), SamplePath(folder))
        Dim revisions As New List(Of Revision)(r.Revisions.Values)

        Assert.Equal(5, revisions.Count)
        ' 10 is the number of events summed over all revisions, which must equal the event count
        ' of the change log.
        Assert.Equal(10, revisions.Sum(Function(revision) revision.Count))
        Assert.Equal(6, r.Fragments.Count)
        Assert.Equal(7, r.Headers.Count)
        Assert.Equal("Pause", r.Headers("pausetime"))
        Assert.Equal("400", revisions(1).Parameters("pausetime"))
        Assert.Equal(EnumRevisionType.Deletion, revisions(1).Type)
        Assert.Equal(3, revisions(3).SequenceNumber)
        ' At 4500 ms " world" is deleted: 5 characters stand, 12 were typed.
        Assert.Equal(12L, r.Statistics(EnumStatistics.TotalCharCount)(4500))
        Assert.Equal(5L, r.Statistics(EnumStatistics.PresentCharCount)(4500))
        Assert.Equal(6L, r.Statistics(EnumStatistics.CursorPositionAfterEvent)(4500))
        Assert.Equal(500L, r.Statistics(EnumStatistics.PauseSize)(4500))
        ' Fragments(2) is the third fragment. Assert.Same checks that its revision links point to
        ' the very Revision objects in r.Revisions, not to equal copies.
        Dim world As Fragment = r.Fragments(2)
        Assert.Equal(" world", world.Content)
        Assert.Same(revisions(0), world.RevisionInserted)
        Assert.Same(revisions(3), world.RevisionDeleted)
        Assert.Same(revisions(1), world.BreakInsertion)
        Assert.Same(revisions(4), world.BreakDeletion)
        ' The last fragment was inserted by the last revision.
        Assert.Same(revisions(4), r.Fragments(5).RevisionInserted)
    End Sub

    <Fact>
    Public Sub ReaderFactoryChoosesTheReaderByLoggerVersion()
        Dim factory As New ReaderFactory
        ' An explicit version overrides the file: "Full" and "" give the Full adapter even for the
        ' plus sample, and "plus" and "Minimal" give the Plus adapter even for the full one. The
        ' matching does not depend on case.
        Assert.IsType(Of FullCppReaderAdapter)(factory.CreateReader(SamplePath("plus"), "Full"))
        Assert.IsType(Of FullCppReaderAdapter)(factory.CreateReader(SamplePath("plus"), ""))
        Assert.IsType(Of PlusCppReaderAdapter)(factory.CreateReader(SamplePath("full"), "plus"))
        Assert.IsType(Of PlusCppReaderAdapter)(factory.CreateReader(SamplePath("full"), "Minimal"))
        ' "none" defers to the LoggerVersion attribute of the change log's session.
        Assert.IsType(Of FullCppReaderAdapter)(factory.CreateReader(SamplePath("full"), "none"))
        Assert.IsType(Of PlusCppReaderAdapter)(factory.CreateReader(SamplePath("plus"), "none"))
        ' Removing the attribute while passing "none" leaves no version at all. The factory then
        ' throws InvalidDataException with this exact message.
        Dim noVersion As String = EditedSample("full", ".xml", " LoggerVersion=""Full""", "")
        Assert.Equal("Missing attribute LoggerVersion in session", Assert.Throws(Of InvalidDataException)(Function() factory.CreateReader(noVersion, "none")).Message)
        ' A version that no reader handles throws NotSupportedException.
        Assert.Throws(Of NotSupportedException)(Function() factory.CreateReader(SamplePath("full"), "Deluxe"))
    End Sub

    ''' <summary>
    ''' Exposes the protected ParseFormatting of the Plus adapter to the test.
    ''' </summary>
    Private Class PlusFormatting
        Inherits PlusCppReaderAdapter
        Public Function Format(ByVal formatting As String, ByVal content As String) As String
            Return ParseFormatting(formatting, content)
        End Function
    End Class

    ''' <summary>
    ''' Exposes ParseFormatting of PlusReader, so both families can be checked against the same
    ''' expected output.
    ''' </summary>
    Private Class PlusReaderFormatting
        Inherits PlusReader
        Public Function Format(ByVal formatting As String, ByVal content As String) As String
            Return ParseFormatting(formatting, content)
        End Function
    End Class

    ''' <summary>
    ''' The expected markup for one character: the resource named format, with its content
    ''' placeholder replaced by the character.
    ''' </summary>
    Private Shared Function Run(ByVal format As String, ByVal character As String) As String
        Return Play.My.Resources.ResourceManager.GetString(format).Replace(Play.My.Resources.ContentPlaceHolder, character)
    End Function

    <Fact>
    Public Sub PlusShortFormatsBecomeOneRunACharacter()
        Dim plus As New PlusFormatting
        ' Ranges are 1-based and inclusive. Over "abcd", a is only bold, b lies in both ranges and
        ' becomes BoldItalic, c is only italic, and d is in none and stays Normal.
        Assert.Equal(Run("Bold", "a") & Run("BoldItalic", "b") & Run("Italic", "c") & Run("Normal", "d"), plus.Format("Bold: 1-2" & vbCrLf & "Italic: 2-3", "abcd"))
        ' A format name with no range applies to every character, each one still its own run.
        Assert.Equal(Run("Underlined", "x") & Run("Underlined", "y"), plus.Format("Underlined", "xy"))
        ' An unknown format name, a range past the content (5 > 4 characters) and the same format
        ' listed twice all throw InvalidDataException.
        Assert.Throws(Of InvalidDataException)(Function() plus.Format("Shadow: 1", "abcd"))
        Assert.Throws(Of InvalidDataException)(Function() plus.Format("Bold: 3-5", "abcd"))
        Assert.Throws(Of InvalidDataException)(Function() plus.Format("Bold: 1" & vbCrLf & "Bold: 2", "abcd"))
        ' Characters that XML reserves are escaped, in both reader families.
        Assert.Equal(Run("Bold", "&amp;") & Run("Normal", "&lt;"), plus.Format("Bold: 1", "&<"))
        Assert.Equal(Run("Bold", "&amp;") & Run("Normal", "&lt;"), New PlusReaderFormatting().Format("Bold: 1", "&<"))
    End Sub

    <Fact>
    Public Sub ReadersRejectBadData()
        ' Events after the last revision's end: the XmlDocument readers refuse them.
        Dim lateEvents As String = EditedSample("full", "-revisionanalysis.xml", "<endtime>6500</endtime>", "<endtime>5800</endtime>")
        ' Moving the last revision's end from 6500 to 5800 leaves the tenth event outside every
        ' revision, and the message names it.
        Assert.Contains("Missing revision for events 10", Assert.Throws(Of InvalidDataException)(Function() Read(New FullReader, lateEvents)).Message)
        ' A revision that no event falls in.
        Dim empty As String = EditedSample("full", "-revisionanalysis.xml", "<endtime>2700</endtime>", "<endtime>2450</endtime>")
        ' Ending that revision at 2450 instead of 2700 leaves no event inside it. Both families
        ' refuse this, but only the adapter's message is checked.
        Assert.Contains("has no events", Assert.Throws(Of InvalidDataException)(Function() Read(New FullCppReaderAdapter, empty)).Message)
        Assert.Throws(Of InvalidDataException)(Function() Read(New FullReader, empty))
        ' A fragment switch that is neither 1 nor 0.
        Dim badSwitch As String = EditedSample("full", "-endnotation.xml", "<EndCreationAroundDeletion>1</EndCreationAroundDeletion>", "<EndCreationAroundDeletion>yes</EndCreationAroundDeletion>")
        Assert.Contains("Unexpected boolean switch 'yes'", Assert.Throws(Of InvalidDataException)(Function() Read(New FullCppReaderAdapter, badSwitch)).Message)
        ' A header column index past the number of headers.
        Dim badIndex As String = EditedSample("full", "-revisionanalysis.xml", "index=""6""", "index=""7""")
        Assert.Contains("Index for header", Assert.Throws(Of InvalidDataException)(Function() Read(New FullCppReaderAdapter, badIndex)).Message)
        Assert.Contains("Index for header", Assert.Throws(Of InvalidDataException)(Function() Read(New FullReader, badIndex)).Message)
        ' A change log that is not XML.
        Dim broken As String = EditedSample("full", ".xml", "</session>", "")
        ' Dropping the closing session tag makes the change log malformed. The adapter reports
        ' this as InvalidDataException, not as an XML exception.
        Assert.Contains("while parsing event data", Assert.Throws(Of InvalidDataException)(Function() Read(New FullCppReaderAdapter, broken)).Message)
    End Sub

    <Fact>
    Public Sub AnAnalysisRowWithoutSequenceNumberIsSequenceZero()
        ' Removes the sequence element from the row whose sequence is 0. The row must still be
        ' read, giving five revisions, and it must come back as sequence 0.
        Dim saved As String = EditedSample("full", "-revisionanalysis.xml", "<seqnumber>0</seqnumber>", "")
        Dim r As Result = Read(New FullCppReaderAdapter, saved)
        Assert.Equal(0, r.Revisions.Values.First.SequenceNumber)
        Assert.Equal(5, r.Revisions.Count)
    End Sub

End Class
