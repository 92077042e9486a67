''' <summary>
''' The replay window: an MDI container with the chosen views of one session and a floating
''' PlayToolbar that it owns. While the logs are read, SplashScreen1 shows the shared progress.
''' </summary>
Public Class ReplayForm
    Inherits System.Windows.Forms.Form

    Private Shared mStatus As Integer
    Private Shared mMessage As String = String.Empty
    Private Shared mSplash As SplashScreen1

    Friend dataController As DataController
    Private toolbar As PlayToolbar
    ''' <summary>The menu item that shows each view, or the toolbar, again.</summary>
    Private menuItems As New Dictionary(Of Form, ToolStripMenuItem)
    Private mnuView As New ToolStripMenuItem("&View")

    Public Sub New(ByVal changeEventsFileName As String, ByVal sNotationFileName As String, ByVal revisionAnalysisFileName As String, ByVal view As EnumView, ByVal pauseStyle As EnumPauseStyle, ByVal pausePct As Integer, ByVal fixedPauseSize As Integer, ByVal loggerVersion As String)
        Dim menu As New MenuStrip
        menu.Items.Add(mnuView)
        Controls.Add(menu)
        MainMenuStrip = menu
        IsMdiContainer = True
        Text = "Replay - " & changeEventsFileName
        Size = New Size(1024, 768)

        mStatus = 0
        mMessage = String.Empty
        mSplash = New SplashScreen1()
        mSplash.AsyncShow(Nothing)
        Do Until mSplash.IsHandleCreated
            Threading.Thread.Sleep(10)
        Loop
        Dim router As New StatusRouter(mSplash)
        Try
            dataController = New DataController(changeEventsFileName, sNotationFileName, revisionAnalysisFileName, router, loggerVersion, pauseStyle, pausePct, fixedPauseSize)
            If (view And EnumView.EventByEvent) <> 0 Then
                AddView(New WordForm(dataController), "&Formatted text")
            End If
            If (view And EnumView.RevByRev) <> 0 Then
                AddView(New NotationForm(dataController), "&Revision notation")
            End If
            If (view And EnumView.Chart) <> 0 Then
                AddView(New ChartForm(dataController), "&Chart")
            End If
            If (view And EnumView.AnalysisParameters) <> 0 Then
                AddView(New MatrixForm(dataController), "&Parameter matrix")
            End If
            toolbar = New PlayToolbar(dataController)
            toolbar.Owner = Me
            AddMenuItem(toolbar, "&Toolbar")
            router.SetDestination(New DefaultStatusLogger)
        Finally
            mSplash.AsyncClose()
            mSplash = Nothing
        End Try
    End Sub

    Private Sub AddView(ByVal form As Form, ByVal title As String)
        form.MdiParent = Me
        AddMenuItem(form, title)
    End Sub

    Private Sub AddMenuItem(ByVal form As Form, ByVal title As String)
        Dim item As New ToolStripMenuItem(title, Nothing, AddressOf menuItem_Click)
        item.Tag = form
        item.Checked = True
        menuItems.Add(form, item)
        mnuView.DropDownItems.Add(item)
    End Sub

    Private Sub ReplayForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For Each form As Form In menuItems.Keys
            form.Show()
        Next
    End Sub

    ''' <summary>Shows a hidden view, or the toolbar, again.</summary>
    Private Sub menuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        DirectCast(item.Tag, Form).Show()
        updateMenu(DirectCast(item.Tag, Form))
    End Sub

    ''' <summary>Called after a view hides itself, so that the menu offers it again.</summary>
    Public Sub updateMenu(ByVal form As Form)
        menuItems(form).Checked = form.Visible
    End Sub

    Private Sub ReplayForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        dataController.Pause()
        For Each form As Form In New List(Of Form)(menuItems.Keys)
            form.Close()
        Next
    End Sub

    ''' <summary>Adds steps to the shared progress count and keeps the message.</summary>
    Public Shared Sub updateStatus(ByVal steps As Integer, ByVal message As String)
        mStatus += steps
        mMessage = message
    End Sub

    Public Shared Function getStatus() As Integer
        Return mStatus
    End Function

    Public Shared Function getMessage() As String
        Return mMessage
    End Function

    ''' <summary>Hands the total of the progress count to the splash screen of the replay loading.</summary>
    Public Shared Sub setMaximumProgress(ByVal total As Integer)
        If mSplash IsNot Nothing Then
            mSplash.Invoke(New Action(Of Integer)(AddressOf mSplash.setMaximumProgress), total)
        End If
    End Sub

End Class
