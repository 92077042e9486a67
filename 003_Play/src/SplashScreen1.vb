Imports System.Threading

Public NotInheritable Partial Class SplashScreen1
	Implements IStatusLogger


    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the title of the application 
        'Set the initial version number of the application

        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' Version.Text serves as the format string: {0} and {1} become major and minor version;
        ' text without placeholders stays as it is.
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Copyright.Text = My.Application.Info.Copyright
        TopLevel = True
    End Sub

    Public Sub Log(ByVal message As String) Implements IStatusLogger.Log
        ' The label belongs to the splash screen's own thread, so other threads queue the text there.
        If Me.InvokeRequired = True Then
            Me.BeginInvoke(New Action(Of String)(AddressOf Log), message)
        Else
            lblStatus.Text = message
        End If
    End Sub

    Sub New()
        MyBase.New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

		MyNew()
	End Sub

    Public Sub setMaximumProgress(ByVal eventsAmount As Integer)
        ' Example: 250 events give a maximum of 251; the shared copy lets the timer rebuild the
        ' bar with it.
        prgsBar.Maximum = eventsAmount + 1
        SplashScreen1.maximum = eventsAmount + 1
    End Sub

#Region "Asynchronous show/close of SplashScreen"
    'Class should be run as STA thread
    Private m_Thread As System.Threading.Thread
    Private m_StartTicks As Integer
    Private m_CloseByCode As Boolean

#Region "Constructor"
    Private Sub MyNew()
        m_StartTicks = Environment.TickCount
    End Sub
#End Region

#Region "Create SplashScreen"
    ''' <summary>Create a SplashScreen as application's splash screen on its own thread, displayed on center screen.</summary>
    ''' <remarks>Do not use this method when you start a new STA thread for creating SplashScreen.</remarks>
    Public Sub AsyncShow(ByVal Owner As Object)
        Me.Owner = Owner
        ' The form runs its own message loop on this new thread, so the caller is not blocked.
        m_Thread = New Thread(AddressOf ThreadMain)
        m_Thread.Start()
        SplashScreen1.maximum = 0
        SplashScreen1.delimiterPrgsBar = 0
    End Sub

    Private Sub ThreadMain()
        tmr.Enabled = True
        tmr.Start()
        ' Application.Run returns only when the form closes.
        Application.Run(Me)
    End Sub
#End Region

#Region "Close SplashScreen"
    ''' <summary>Close SplashScreen After Created.</summary>
    ''' <remarks>Use this method from any thread except this thread.</remarks>
    Public Sub AsyncClose()
        ' Closing must happen on the form's thread; BeginInvoke queues it there without waiting.
        If Me.InvokeRequired = True Then
            Me.BeginInvoke(New MethodInvoker(AddressOf AsyncClose))
        Else
            ' The flag lets OnClosing accept this close; it is cleared right after.
            m_CloseByCode = True
            Me.Close()
            m_CloseByCode = False
        End If
    End Sub
#End Region

#Region "Show bottom progress bar and set the label texts"

    ''' <summary> Delegate function for defining the deleagates of ShowProgressDelegate handler
    '''           invocations.</summary>
    Private Delegate Sub ShowProgressDelegate(ByVal Progress As Integer, ByVal Total As Integer, ByVal message As String)

    ''' <summary> Standard event-handler delegate for ShowProgress Async calls.</summary>
    Public Sub AsyncShowProgress(ByVal Progress As Integer, ByVal Total As Integer, ByVal message As String)
        If Me.InvokeRequired = True Then
            Me.BeginInvoke(New ShowProgressDelegate(AddressOf AsyncShowProgress), New Object() {Progress, Total, message})
        Else
            'Set label text
            lblStatus.Text = message
            'Set progress bar value
            prgsBar.Value = Progress
            Me.Refresh()
        End If
    End Sub
#End Region

#End Region


    Private Shared maximum As Integer = 0
    Private Shared delimiterPrgsBar As Integer = 0
    ''' <summary>
    ''' function for capturing new progress information from the object and displaying it on 
    ''' the progress object. 
    ''' </summary>
    Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr.Tick
        Dim prgsValue As Integer = ReplayForm.getStatus()
        Dim prgsMessage As String = ReplayForm.getMessage()

        ' The bar is rebuilt only when the maximum differs from the one last applied, which is
        ' recorded in delimiterPrgsBar.
        If SplashScreen1.maximum <> delimiterPrgsBar Then
            prgsBar = New ProgressBar
            prgsBar.Maximum = SplashScreen1.maximum
            prgsBar.Visible = True
            prgsBar.Step = 10
            prgsBar.Location = New Point(9, 262)
            prgsBar.Width = 475
            prgsBar.Height = 23
            prgsBar.BringToFront()
            Me.Controls.Add(prgsBar)
            prgsBar.BringToFront()
            SplashScreen1.delimiterPrgsBar = SplashScreen1.maximum
        End If
        ' ProgressBar.Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so
        ' getStatus must stay within the maximum set.
        prgsBar.Value = prgsValue
        lblStatus.Text = prgsMessage

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        ' Any close not started by AsyncClose, such as the user's, is cancelled.
        e.Cancel = Not m_CloseByCode
    End Sub


End Class
