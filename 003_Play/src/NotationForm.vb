' Renders the data controller's fragment list as colored rich text for one revision, marking
' insertions and deletions with brackets, revision numbers and break numbers. The form registers
' itself as an observer. Each change notification picks the revision to show, then either restores
' its cached RTF or rebuilds the RTF from the fragments. Each visible fragment is laid out as a
' two-character prefix, its content and a fixed-width suffix padded with zero-width spaces, so
' colors and fonts can be applied at computed offsets; the padding is then hidden in the RTF.
' Toggling either checkbox clears the cache and rebuilds.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Drawing

Public Class NotationForm
    Implements IObserver

    Public Sub New()
    End Sub

    Public Sub New(ByVal dataController As DataController)

        baseFont = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point)
        With baseFont
            ' The small font keeps the base family, unit and bold style at two thirds of 9.75
            ' points, i.e. 6.5 points; it is applied to the digit runs inside the suffix.
            smallFont = New Font(.FontFamily, .Size * 2 / 3, FontStyle.Bold, .Unit)
        End With

        Me.mDataController = dataController
        mDataController.AddObserver(Me)
        Me.newLine = System.Environment.NewLine
        Me.notations = New System.Collections.Generic.Dictionary(Of Integer, String)()
        Me.fragments = Me.mDataController.Fragments

        ' The suffix must fit the longest number either numbering mode can print, so its width
        ' uses the larger of the digit count of the last sequence number and the maximum
        ' relative-number length.
        Dim lastRevisionNumberLength As Integer = CStr(Me.mDataController.LastRevisionSeqNr).Length

        ' With L that digit count and a one-character break, the width is 4L+4: four slots of L+1
        ' characters, each holding one bracket or break mark plus up to L digits. For L = 2 that
        ' gives 12.
        If lastRevisionNumberLength > Me.mDataController.MaxRevisionRelNrLength Then
            Me.maxSuffixStrLen = 2 + 4 * lastRevisionNumberLength + 2 * Me.break.Length
        Else
            Me.maxSuffixStrLen = 2 + 4 * Me.mDataController.MaxRevisionRelNrLength + 2 * Me.break.Length
        End If

        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Ignores the event type and arguments and redraws from the controller's current position;
    ''' when both the revision number and the event number are 0, the box is just cleared.
    ''' </summary>
    Public Sub NotifyChange(ByVal typeOfEvent As EnumTypeEvent, ByVal change As Object, ByVal revision As Object) Implements IObserver.NotifyChange

        If mDataController.CurrentRevisionEventNumber = 0 And mDataController.CurrentRevisionNumber = 0 Then
            rtfNotation.Clear()
        Else
            ShowNotationForRevision()
        End If
    End Sub

    ''' <summary>
    ''' Fragments not yet inserted at the chosen revision are skipped; every other fragment appends
    ''' prefix, content and suffix text, and the formatting steps rely on the fixed prefix and
    ''' suffix widths to locate each part.
    ''' </summary>
    Private Sub ShowNotationForRevision()

        ' Unless the controller is on the last event of the last revision, the previous revision
        ' is shown. Example: with 5 revisions, current revision 2 shows 1; current revision 4 on
        ' event 2 of 3 shows 4.
        If mDataController.CurrentRevisionNumber < mDataController.RevisionCount - 1 OrElse mDataController.CurrentRevisionEventNumber < mDataController.CurrentRevisionEventCount - 1 Then
            Me.mCurrentRevisionNumber = mDataController.CurrentRevisionNumber - 1
        Else
            Me.mCurrentRevisionNumber = mDataController.CurrentRevisionNumber
        End If

        ' Both maps hold digit-run positions keyed by character index, so the small font can be
        ' applied in a second pass after all text is appended: lineIndexMap for digits after
        ' brackets, lineContMap for digits after break marks that carry a number.
        Dim lineIndexMap As IDictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()
        Dim lineContMap As IDictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()

        ' Cached RTF already contains colors, fonts and hidden padding, so it is reused as is.
        If notations.ContainsKey(Me.mCurrentRevisionNumber) Then
            rtfNotation.Rtf = notations(Me.mCurrentRevisionNumber)
        Else
            With rtfNotation
                .ResetText()

                For i As Integer = 0 To fragments.Count - 1
                    Dim fragment As Fragment = fragments(i)
                    If WasInserted(fragment) Then
                        Dim strCurrentFragment As String = ""

                        strCurrentFragment += Prefix(fragment)
                        strCurrentFragment += fragment.Content
                        strCurrentFragment += Suffix(fragment)
                        ' Offset of this fragment's first prefix character; every selection below
                        ' is relative to it.
                        Dim index As Integer = .Text.Length

                        .AppendText(strCurrentFragment)

                        ' The prefix is always two characters. The first gets the insertion color
                        ' when creation starts before deletion, matching the order Prefix writes,
                        ' otherwise the deletion color; padding characters are colored too but
                        ' hidden later.
                        .SelectionStart = index
                        .SelectionLength = 1

                        If fragment.StartCreationBeforeDeletion Then
                            .SelectionColor = insertionColor
                        Else
                            .SelectionColor = deletionColor
                        End If

                        .SelectionFont = baseFont

                        ' The second prefix character takes the opposite color.
                        .SelectionStart = index + 1
                        .SelectionLength = 1

                        If fragment.StartCreationBeforeDeletion Then
                            .SelectionColor = deletionColor
                        Else
                            .SelectionColor = insertionColor
                        End If

                        .SelectionFont = baseFont

                        ' Content length is the whole string minus the two prefix characters and
                        ' the suffix width.
                        .SelectionStart = index + 2
                        .SelectionLength = strCurrentFragment.Length - Me.maxSuffixStrLen - 2
                        .SelectionColor = FragmentColor(fragment)
                        .SelectionFont = baseFont

                        ' half is the width of two slots (2L+2) and breaksLenHalf equals L, the
                        ' digit room per slot; maxSuffixStrLen 12 gives half 6 and breaksLenHalf
                        ' 2.
                        Dim half As Integer = (Me.maxSuffixStrLen / 2)
                        Dim breaksLenHalf As Integer = (half - 1 - Me.break.Length) / 2

                        ' Slot 1 (bracket plus digits) is deletion-colored when creation ends
                        ' after deletion, because Suffix then puts the deletion bracket first.
                        .SelectionStart = index + strCurrentFragment.Length - Me.maxSuffixStrLen
                        .SelectionLength = breaksLenHalf + 1

                        If fragment.EndCreationAfterDeletion Then
                            .SelectionColor = deletionColor
                        Else
                            .SelectionColor = insertionColor
                        End If

                        .SelectionFont = baseFont

                        ' Slot 2 holds a break mark and its digits in the break color.
                        .SelectionStart = index + strCurrentFragment.Length - Me.maxSuffixStrLen + breaksLenHalf + 1
                        .SelectionLength = Me.break.Length + breaksLenHalf
                        .SelectionColor = breakColor
                        .SelectionFont = baseFont

                        ' Slots 3 and 4 mirror slots 1 and 2, starting half characters before the
                        ' end, with the bracket color swapped.
                        .SelectionStart = index + strCurrentFragment.Length - half
                        .SelectionLength = breaksLenHalf + 1

                        If fragment.EndCreationAfterDeletion Then
                            .SelectionColor = insertionColor
                        Else
                            .SelectionColor = deletionColor
                        End If

                        .SelectionFont = baseFont

                        .SelectionStart = index + strCurrentFragment.Length - half + breaksLenHalf + 1
                        .SelectionLength = Me.break.Length + breaksLenHalf
                        .SelectionColor = breakColor
                        .SelectionFont = baseFont

                        ' Digits in slots 1 and 3 start one character past each slot's bracket.
                        lineIndexMap(index + strCurrentFragment.Length - Me.maxSuffixStrLen + 1) = breaksLenHalf
                        lineIndexMap(index + strCurrentFragment.Length - half + 1) = breaksLenHalf

                        ' And binds tighter than Or, so this reads (insertion break and creation
                        ' ends after deletion) or (deletion break and not); either way slot 4
                        ' holds a numbered break, whose digits follow the break mark.
                        If (Not fragment.BreakInsertion.IsNull) And fragment.EndCreationAfterDeletion Or (Not fragment.BreakDeletion.IsNull) And Not fragment.EndCreationAfterDeletion Then
                            lineContMap(index + strCurrentFragment.Length - half + breaksLenHalf + 1 + break.Length) = breaksLenHalf
                        End If
                        ' The same test for slot 2, the break slot before the midpoint.
                        If (Not fragment.BreakDeletion.IsNull) And fragment.EndCreationAfterDeletion Or (Not fragment.BreakInsertion.IsNull) And Not fragment.EndCreationAfterDeletion Then
                            lineContMap(index + strCurrentFragment.Length - maxSuffixStrLen + breaksLenHalf + 1 + break.Length) = breaksLenHalf
                        End If
                    End If
                Next

                ' Scrolls to the caret, which the loop left at the last selection it made.
                .ScrollToCaret()
                .DeselectAll()

                For Each index As Integer In lineIndexMap.Keys
                    .SelectionStart = index
                    .SelectionLength = lineIndexMap(index)
                    .SelectionFont = smallFont
                Next

                ' Break digits are both shrunk and raised; SelectionCharOffset takes whole pixels,
                ' so 9.75 / 2 = 4.875 becomes 5.
                For Each index As Integer In lineContMap.Keys
                    .SelectionStart = index
                    .SelectionLength = lineContMap(index)
                    .SelectionFont = smallFont
                    .SelectionCharOffset = baseFont.Size / 2
                Next

                ' Runs before caching, so the cached RTF already hides the padding.
                MakeZeroWidthSpacesInvisible()

                notations(Me.mCurrentRevisionNumber) = .Rtf
            End With
        End If
    End Sub

    Private Sub MakeZeroWidthSpacesInvisible()
        rtfNotation.Rtf = rtfNotation.Rtf.Replace("\u8203?", "\v\u8203?\v0")
    End Sub

    ''' <summary>
    ''' True when no earlier fragment already inserted at the shown revision shares fragment i's
    ''' creating sequence number; index 0 is always first. The next three functions apply the same
    ''' scan forward and against the deleting revision.
    ''' </summary>
    Private Function IsFirstFragmentOfCreRev(ByVal i As Integer) As Boolean
        If i > 0 Then
            For fragmentIndex As Integer = 0 To i - 1
                If fragments(fragmentIndex).RevisionInserted.AbsoluteNumber <= Me.mCurrentRevisionNumber And fragments(fragmentIndex).RevisionInserted.SequenceNumber = fragments(i).RevisionInserted.SequenceNumber Then
                    Return False
                End If
            Next
        End If

        Return True
    End Function

    Private Function IsLastFragmentOfCreRev(ByVal i As Integer) As Boolean
        If i < fragments.Count - 1 Then
            For fragmentIndex As Integer = i + 1 To fragments.Count - 1
                If fragments(fragmentIndex).RevisionInserted.AbsoluteNumber <= Me.mCurrentRevisionNumber And fragments(fragmentIndex).RevisionInserted.SequenceNumber = fragments(i).RevisionInserted.SequenceNumber Then
                    Return False
                End If
            Next
        End If

        Return True
    End Function

    Private Function IsFirstFragmentOfDelRev(ByVal i As Integer) As Boolean
        If i > 0 Then
            For fragmentIndex As Integer = 0 To i - 1
                If fragments(fragmentIndex).RevisionDeleted.AbsoluteNumber <= Me.mCurrentRevisionNumber And fragments(fragmentIndex).RevisionDeleted.SequenceNumber = fragments(i).RevisionDeleted.SequenceNumber Then
                    Return False
                End If
            Next
        End If

        Return True
    End Function

    Private Function IsLastFragmentOfDelRev(ByVal i As Integer) As Boolean
        If i < fragments.Count - 1 Then
            For fragmentIndex As Integer = i + 1 To fragments.Count - 1
                If fragments(fragmentIndex).RevisionDeleted.AbsoluteNumber <= Me.mCurrentRevisionNumber And fragments(fragmentIndex).RevisionDeleted.SequenceNumber = fragments(i).RevisionDeleted.SequenceNumber Then
                    Return False
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Always returns exactly two characters, which the coloring offsets depend on; missing marks
    ''' are zero-width spaces. A deletion mark opens the first fragment of an applied deleting
    ''' revision, and an insertion mark opens the first fragment of a creating revision whose
    ''' sequence number is nonzero. The order follows StartCreationBeforeDeletion.
    ''' </summary>
    Private Function Prefix(ByVal fragment As Fragment) As String
        Dim result As String = Me.zeroWidthSpace + Me.zeroWidthSpace

        If Me.WasDeleted(fragment) And Me.IsFirstFragmentOfDelRev(fragments.IndexOf(fragment)) Then
            If Me.IsFirstRevisionOrNotFirstFragmentOfCreRev(fragment) Then
                If fragment.StartCreationBeforeDeletion Then
                    result = Me.zeroWidthSpace + Me.deletionPrefix
                Else
                    result = Me.deletionPrefix + Me.zeroWidthSpace
                End If
            Else
                If fragment.StartCreationBeforeDeletion Then
                    result = Me.insertionPrefix + Me.deletionPrefix
                Else
                    result = Me.deletionPrefix + Me.insertionPrefix
                End If
            End If
        Else
            If Me.WasInserted(fragment) And Not Me.IsFirstRevisionOrNotFirstFragmentOfCreRev(fragment) Then
                If fragment.StartCreationBeforeDeletion Then
                    result = Me.insertionPrefix + Me.zeroWidthSpace
                Else
                    result = Me.zeroWidthSpace + Me.insertionPrefix
                End If
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' False only for the first fragment of a creating revision with a nonzero sequence number,
    ''' i.e. where an opening insertion mark belongs.
    ''' </summary>
    Private Function IsFirstRevisionOrNotFirstFragmentOfCreRev(ByVal fragment As Fragment) As Boolean
        If fragment.RevisionInserted.SequenceNumber <> 0 AndAlso Me.IsFirstFragmentOfCreRev(fragments.IndexOf(fragment)) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The same test against the last fragment, deciding the closing insertion bracket.
    ''' </summary>
    Private Function IsFirstRevisionOrNotLastFragmentOfCreRev(ByVal fragment As Fragment) As Boolean
        If fragment.RevisionInserted.SequenceNumber <> 0 AndAlso Me.IsLastFragmentOfCreRev(fragments.IndexOf(fragment)) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Both tests compare with the revision chosen in ShowNotationForRevision, so they depend on
    ''' mCurrentRevisionNumber having been set first.
    ''' </summary>
    Private Function WasDeleted(ByVal fragment As Fragment) As Boolean
        Return fragment.RevisionDeleted.AbsoluteNumber <= Me.mCurrentRevisionNumber
    End Function

    Private Function WasInserted(ByVal fragment As Fragment) As Boolean
        Return fragment.RevisionInserted.AbsoluteNumber <= Me.mCurrentRevisionNumber
    End Function

    ''' <summary>
    ''' Uses the current color when the shown revision inserted or deleted the fragment. Otherwise
    ''' it uses the deletion color if the deletion lies before the shown revision, and the insertion
    ''' color while the fragment still exists there.
    ''' </summary>
    Private Function FragmentColor(ByVal fragment As Fragment) As Color
        If fragment.RevisionDeleted.IsNull Then
            If fragment.RevisionInserted.AbsoluteNumber = Me.mCurrentRevisionNumber Then
                Return Me.currentColor
            Else
                Return Me.insertionColor
            End If
        Else
            If fragment.RevisionDeleted.AbsoluteNumber = Me.mCurrentRevisionNumber Then
                Return Me.currentColor
            Else
                If fragment.RevisionInserted.AbsoluteNumber = Me.mCurrentRevisionNumber Then
                    Return Me.currentColor
                Else
                    If fragment.RevisionDeleted.AbsoluteNumber < Me.mCurrentRevisionNumber Then
                        Return Me.deletionColor
                    Else
                        Return Me.insertionColor
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds four slots of L+1 characters: a bracket and a break slot for each side, ordered by
    ''' EndCreationAfterDeletion. A side without a closing bracket gets an empty bracket slot, but
    ''' its break slot is kept. Example with L = 2, creation seq 7, deletion seq 12, creation ending
    ''' after deletion and no breaks: "]12", three paddings, "}7" plus one padding, three paddings.
    ''' </summary>
    Private Function Suffix(ByVal fragment As Fragment) As String
        Dim result As String
        Dim emptyBreak As String
        Dim breaksHalfLen As Integer = Me.maxSuffixStrLen / 2
        Dim breaksLenHalf As Integer = (breaksHalfLen - 1 - Me.break.Length) / 2
        Dim suffixInsertionHalf As String
        Dim suffixDeletionHalf As String
        Dim breakInsertionHalf As String
        Dim breakDeletionHalf As String
        emptyBreak = FillToMaxLength("", breaksLenHalf + 1)
        ' Default when neither side closes here: all padding.
        result = FillToMaxLength("", Me.maxSuffixStrLen)
        suffixInsertionHalf = FillToMaxLength(BuildInsertionSuffix(fragment), breaksLenHalf + 1)
        suffixDeletionHalf = FillToMaxLength(BuildDeletionSuffix(fragment), breaksLenHalf + 1)
        breakInsertionHalf = FillToMaxLength(Me.BreakInserted(fragment), breaksLenHalf + Me.break.Length)
        breakDeletionHalf = FillToMaxLength(Me.BreakDeleted(fragment), breaksLenHalf + Me.break.Length)

        If Me.WasDeleted(fragment) And Me.IsLastFragmentOfDelRev(fragments.IndexOf(fragment)) Then
            If Me.IsFirstRevisionOrNotLastFragmentOfCreRev(fragment) Then
                If Not fragment.EndCreationAfterDeletion Then
                    result = emptyBreak + breakInsertionHalf + suffixDeletionHalf + breakDeletionHalf
                Else
                    result = suffixDeletionHalf + breakDeletionHalf + emptyBreak + breakInsertionHalf
                End If
            Else
                If Not fragment.EndCreationAfterDeletion Then
                    result = suffixInsertionHalf + breakInsertionHalf + suffixDeletionHalf + breakDeletionHalf
                Else
                    result = suffixDeletionHalf + breakDeletionHalf + suffixInsertionHalf + breakInsertionHalf
                End If
            End If
        Else
            If Me.WasInserted(fragment) And Not Me.IsFirstRevisionOrNotLastFragmentOfCreRev(fragment) Then
                If Not fragment.EndCreationAfterDeletion Then
                    result = suffixInsertionHalf + breakInsertionHalf + emptyBreak + breakDeletionHalf
                Else
                    result = emptyBreak + breakDeletionHalf + suffixInsertionHalf + breakInsertionHalf
                End If
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' A missing break yields an empty string, so the slot becomes pure padding; otherwise the
    ''' break mark is followed by the relative or sequence number, as chkUseRecNr selects.
    ''' </summary>
    Private Function BreakInserted(ByVal fragment As Fragment) As String
        If fragment.BreakInsertion.IsNull Then
            Return ""
        ElseIf Me.chkUseRecNr.Checked Then
            Return Me.break + fragment.BreakInsertion.RelativeNumber
        Else
            Return Me.break & fragment.BreakInsertion.SequenceNumber
        End If
    End Function

    ''' <summary>
    ''' Bracket followed by the creating revision's number in the selected numbering mode.
    ''' </summary>
    Private Function BuildInsertionSuffix(ByVal fragment As Fragment) As String
        If Me.chkUseRecNr.Checked Then
            Return Me.insertionSuffix + fragment.RevisionInserted.RelativeNumber
        Else
            Return Me.insertionSuffix & fragment.RevisionInserted.SequenceNumber
        End If
    End Function

    Private Function BuildDeletionSuffix(ByVal fragment As Fragment) As String
        If Me.chkUseRecNr.Checked Then
            Return Me.deletionSuffix + fragment.RevisionDeleted.RelativeNumber
        Else
            Return Me.deletionSuffix & fragment.RevisionDeleted.SequenceNumber
        End If
    End Function

    Private Function BreakDeleted(ByVal fragment As Fragment) As String
        If fragment.BreakDeletion.IsNull Then
            Return ""
        ElseIf Me.chkUseRecNr.Checked Then
            Return Me.break + fragment.BreakDeletion.RelativeNumber
        Else
            Return Me.break & fragment.BreakDeletion.SequenceNumber
        End If
    End Function

    ''' <summary>
    ''' Pads with zero-width spaces up to maxLen; longer strings come back unchanged.
    ''' </summary>
    Private Function FillToMaxLength(ByVal str As String, ByVal maxLen As Integer) As String
        Dim result As String = str

        While result.Length < maxLen
            result += Me.zeroWidthSpace
        End While

        Return result
    End Function

    Private Function NumberString(ByVal revision As Revision) As String
        Dim result As String

        If Me.chkUseRecNr.Checked Then
            result = revision.RelativeNumber
        Else
            result = revision.SequenceNumber
        End If

        Return result
    End Function

    ''' <summary>
    ''' Keeps events whose start time lies in the half-open range [beginTime, endTime).
    ''' </summary>
    Private Function SubList(ByVal revision As Revision, ByVal beginTime As Long, ByVal endTime As Long) As IList(Of InputEvent)
        Dim result As IList(Of InputEvent) = New List(Of InputEvent)()

        For Each ie As InputEvent In revision.InputEvents
            If ie.StartTime >= beginTime AndAlso ie.StartTime < endTime Then
                result.Add(ie)
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Removes line-feed characters (code 10) and leaves carriage returns in place.
    ''' </summary>
    Private Function FormatQuery(ByVal query As String) As String
        Return query.Replace(Char.ConvertFromUtf32(10), "")
    End Function

    ''' <summary>
    ''' Unchecked switches marks and text to black but keeps the current color blue. The cache is
    ''' cleared because cached RTF holds the old colors, and the controller check skips redrawing
    ''' when the parameterless constructor left it unset.
    ''' </summary>
    Private Sub chkColored_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkColored.CheckedChanged
        If chkColored.Checked Then
            Me.deletionColor = Color.Red
            Me.insertionColor = Color.Green
            Me.currentColor = Color.Blue
            Me.breakColor = Color.Orange
        Else
            Me.deletionColor = Color.Black
            Me.insertionColor = Color.Black
            Me.currentColor = Color.Blue
            Me.breakColor = Color.Black
        End If

        If Not mDataController Is Nothing Then
            notations.Clear()
            ShowNotationForRevision()
        End If
    End Sub

    ''' <summary>
    ''' Numbers are baked into the cached RTF, so the cache is emptied before redrawing.
    ''' </summary>
    Private Sub chkUseRecNr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseRecNr.CheckedChanged
        notations.Clear()
        ShowNotationForRevision()
    End Sub

    ''' <summary>
    ''' Under a ReplayForm parent the form is only hidden and the parent updates its menu, so the
    ''' same instance, with its cache and observer registration, can be shown again; otherwise it
    ''' closes.
    ''' </summary>
    Private Sub lblClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClose.Click
        If Not MdiParent Is Nothing AndAlso TypeOf MdiParent Is ReplayForm Then
            Me.Visible = False
            CType(MdiParent, ReplayForm).updateMenu(Me)
        Else
            Me.Close()
        End If
    End Sub

    Private mDataController As DataController

    ''' <summary>
    ''' The revision the notation shows; every fragment test reads it.
    ''' </summary>
    Private mCurrentRevisionNumber As Integer

    Private newLine As String
    ''' <summary>
    ''' RTF per shown revision number, filled by ShowNotationForRevision.
    ''' </summary>
    Private notations As IDictionary(Of Integer, String)

    Private deletionPrefix As String = "["
    Private insertionPrefix As String = "{"
    Private deletionSuffix As String = "]"
    Private insertionSuffix As String = "}"

    Private deletionColor As Color = System.Drawing.Color.Red
    Private insertionColor As Color = System.Drawing.Color.Green
    Private currentColor As Color = System.Drawing.Color.Blue
    Private breakColor As Color = System.Drawing.Color.Orange

    Private break As String = "|"
    ''' <summary>
    ''' Padding for unused prefix and suffix positions; hidden in the final RTF.
    ''' </summary>
    Private zeroWidthSpace As String = Char.ConvertFromUtf32(&H200B)

    Private fragments As IList(Of Fragment)
    ''' <summary>
    ''' Suffix width 4L+4, set in the constructor.
    ''' </summary>
    Private maxSuffixStrLen As Integer

    Private baseFont As Font
    Private smallFont As Font
End Class
