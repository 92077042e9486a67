' Main window of a replay front end. It keeps program settings and a five-entry recent-files list
' under the current user's registry. It shows a clickable intro picture over a tab control and
' sends each opened data file to the tab those settings pick. The play tab collects a .idf data
' file with its three companion XML files, a pause style with its percentage or fixed value, and
' one or more views, then builds and shows a ReplayForm from them. File menu handlers and the
' Browse button lead to tab selection and openPlayFile, while putRecentFile keeps the registry
' slots and the File menu in step. Group box borders are painted by hand from rectangles that
' CalculateRectangles stores in each GroupBox's Tag, so Load, SizeChanged and the tab change
' handler call it before those boxes paint.
Option Explicit On 

Imports System
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data
Imports System.Xml

Public Class ReplayTab
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so the registry
    ''' keys, icons and dialogs exist before any designer-created control or event handler can use
    ''' them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Global Variables "
    Dim fbd As New FolderBrowserDialog
    ''' <summary>
    ''' One open-file dialog is shared by File &gt; Open, Browse and the revision analysis button.
    ''' Each handler sets Title, Filter and InitialDirectory before showing it, but FileName carries
    ''' over from the previous use unless a handler sets it, as btnPlayRevisionAnalysisPath_Click
    ''' does.
    ''' </summary>
    Dim ofd As New OpenFileDialog
    Dim wordApp As Object
    Dim wordDoc As Object
    Dim minStatus As Long
    Dim maxStatus As Long
    Dim currentStatus As Long
    Dim ProgSelection As Integer
    Dim ttptextboxes As String = "enter"
    Dim baseSavePath As String
    ''' <summary>
    ''' The pause style, percentage and fixed pause are kept here by the radio button and combo box
    ''' handlers and are passed unchanged to ReplayForm when Play is clicked. Normal and Percentage
    ''' use VARIABLE with selectedPct, and Pauses uses FIXED with selectedPause.
    ''' </summary>
    Dim mPauseStyle As EnumPauseStyle
    Dim selectedPct As Integer
    Dim selectedPause As Integer
    ''' <summary>
    ''' Both icon files are loaded by relative name, so they must be found from the current
    ''' directory when the form is constructed, or construction throws.
    ''' </summary>
    Dim sysiconR As New Icon("Inputlog32x32-sharp-1.ico")
    Dim sysiconW As New Icon("Inputlog32x32-sharp-1-white.ico")
    Dim playing As Boolean = False
    ''' <summary>
    ''' CreateSubKey opens the key, or creates it if absent, so both keys exist from construction
    ''' on. They stay open for the form's lifetime and are closed in mainForm_Closing.
    ''' </summary>
    Dim regkeysetts As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\inputlog\settings")
    ''' <summary>
    ''' Recent files are stored as values named "1" to "5", with slot 1 the most recent.
    ''' putRecentFile writes them, and Load and the recent-file handlers read them.
    ''' </summary>
    Dim regkeymru As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\inputlog\recent")
    Dim tmrTickCount As Integer = 0
    Private dict As Object
    Private noDNS As Boolean
    Dim FilesToGenerate As New Collections.ArrayList
    Dim generated As Boolean = False
    Dim generateStatus As Integer = 0
#End Region

#Region "Form Events"
    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The group box rectangles must be stored in their Tags before the first paint, because
        ' the border painters cast Tag straight to a Rectangle.
        CalculateRectangles(tbcMain)

        InitiateTooltips()

        ' Every help call on this form uses HelpNamespace, so the compiled help file must sit in
        ' the executable's folder.
        Me.HelpProvider1.HelpNamespace = (System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\Inputlog4RC1Help.chm")

        'begin regkey voor settings-defaults
        If regkeysetts.GetValue("default path", "none") Is "none" Then
            ' This block runs only while no default path is stored, so the defaults are written on
            ' the first start.
            Dim i As Integer
            i = MsgBox("It appears that this is the first time you are running Inputlog. Do you want to change the settings. Choose 'Yes' to open settings-menu, choose 'No' to apply default settings ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Inputlog")
            ' The defaults are written either way, so the question is asked once; Yes then opens the
            ' settings menu on them.
            regkeysetts.SetValue("default path", Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\")
            regkeysetts.SetValue("caps lock", 0L)
            regkeysetts.SetValue("openMRU", 0L)
            regkeysetts.SetValue("openTab", 0L)
            Dim dThreshold As Double = CDbl(2)
            regkeysetts.SetValue("threshold", dThreshold)
            ' The settings menu is opened only after all defaults are written, so it starts from
            ' stored values.
            If i = vbYes Then mnuToolsSettings.PerformClick()
        End If

        ' begin regkey voor most recenty used files
        If regkeymru.GetValue("1", Nothing) IsNot Nothing Then
            ' Each stored slot shows its menu entry with an &N access key and the file name only.
            ' For C:\data\s1.idf, Len is 14 and InStrRev finds the last backslash at 8, so Right
            ' keeps 6 characters, "s1.idf". A path without a backslash gives 0 and is shown whole.
            Dim mru1 As String = CStr(regkeymru.GetValue("1", Nothing))
            Me.mnuFileRecent1.Visible = True
            Me.mnuFileRecent1.Text = "&1 " & Microsoft.VisualBasic.Right(mru1, Len(mru1) - InStrRev(mru1, "\"))
        End If
        If regkeymru.GetValue("2", Nothing) IsNot Nothing Then
            Dim mru2 As String = CStr(regkeymru.GetValue("2", Nothing))
            Me.mnuFileRecent2.Visible = True
            Me.mnuFileRecent2.Text = "&2 " & Microsoft.VisualBasic.Right(mru2, Len(mru2) - InStrRev(mru2, "\"))
        End If
        If regkeymru.GetValue("3", Nothing) IsNot Nothing Then
            Dim mru3 As String = CStr(regkeymru.GetValue("3", Nothing))
            Me.mnuFileRecent3.Visible = True
            Me.mnuFileRecent3.Text = "&3 " & Microsoft.VisualBasic.Right(mru3, Len(mru3) - InStrRev(mru3, "\"))
        End If
        If regkeymru.GetValue("4", Nothing) IsNot Nothing Then
            Dim mru4 As String = CStr(regkeymru.GetValue("4", Nothing))
            Me.mnuFileRecent4.Visible = True
            Me.mnuFileRecent4.Text = "&4 " & Microsoft.VisualBasic.Right(mru4, Len(mru4) - InStrRev(mru4, "\"))
        End If
        If regkeymru.GetValue("5", Nothing) IsNot Nothing Then
            Dim mru5 As String = CStr(regkeymru.GetValue("5", Nothing))
            Me.mnuFileRecent5.Visible = True
            Me.mnuFileRecent5.Text = "&5 " & Microsoft.VisualBasic.Right(mru5, Len(mru5) - InStrRev(mru5, "\"))
        End If
        ' The separator under the recent entries appears only when at least one entry is visible.
        If Me.mnuFileRecent1.Visible Or Me.mnuFileRecent2.Visible Or Me.mnuFileRecent3.Visible Or Me.mnuFileRecent4.Visible Or Me.mnuFileRecent5.Visible Then
            Me.mnuFileSep1.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Resizing can change the group boxes' display rectangles, so the stored Tags are refreshed
    ''' before the next paint.
    ''' </summary>
    Private Sub mainForm_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        CalculateRectangles(tbcMain)
    End Sub

    Private Sub InitiateTooltips()
    End Sub
    ''' <summary>
    ''' The registry keys are closed here, so no handler may read or write settings or recent files
    ''' once the form is closing.
    ''' </summary>
    Private Sub mainForm_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        regkeymru.Close()
        regkeysetts.Close()
    End Sub

    ''' <summary>
    ''' Adds a path at the top of the recent list, in the registry and in the File menu. Slots are
    ''' read first, shifted down one place, and written back, which drops the fifth entry.
    ''' </summary>
    Private Sub putRecentFile(ByVal newFileName As String)
        Dim file1 As String, file2 As String, file3 As String, file4 As String, file5 As String
        file1 = CStr(regkeymru.GetValue("1", Nothing))
        file2 = CStr(regkeymru.GetValue("2", Nothing))
        file3 = CStr(regkeymru.GetValue("3", Nothing))
        file4 = CStr(regkeymru.GetValue("4", Nothing))
        file5 = CStr(regkeymru.GetValue("5", Nothing))
        ' A path already present in any slot, compared without regard to case, leaves the list
        ' untouched and does not move to the top. C:\A.idf matches a stored c:\a.IDF.
        If LCase(file1) = LCase(newFileName) _
        Or LCase(file2) = LCase(newFileName) _
        Or LCase(file3) = LCase(newFileName) _
        Or LCase(file4) = LCase(newFileName) _
        Or LCase(file5) = LCase(newFileName) _
        Then Exit Sub
        ' With slots A, B, C, D and E and new file F, the list becomes F, A, B, C, D and E is
        ' lost. With only A and B stored, it becomes F, A, B and slots 4 and 5 stay empty.
        file5 = file4
        file4 = file3
        file3 = file2
        file2 = file1
        file1 = newFileName

        ' Empty slots are skipped, so their registry value and menu entry are left as they were.
        If Not (file1 = vbNullString) Then
            Me.regkeymru.SetValue("1", file1)
            Me.mnuFileRecent1.Visible = True
            Me.mnuFileRecent1.Text = "&1 " & Microsoft.VisualBasic.Right(file1, Len(file1) - InStrRev(file1, "\"))
        End If
        If Not (file2 = vbNullString) Then
            Me.regkeymru.SetValue("2", file2)
            Me.mnuFileRecent2.Visible = True
            Me.mnuFileRecent2.Text = "&2 " & Microsoft.VisualBasic.Right(file2, Len(file2) - InStrRev(file2, "\"))
        End If
        If Not (file3 = vbNullString) Then
            Me.regkeymru.SetValue("3", file3)
            Me.mnuFileRecent3.Visible = True
            Me.mnuFileRecent3.Text = "&3 " & Microsoft.VisualBasic.Right(file3, Len(file3) - InStrRev(file3, "\"))
        End If
        If Not (file4 = vbNullString) Then
            Me.regkeymru.SetValue("4", file4)
            Me.mnuFileRecent4.Visible = True
            Me.mnuFileRecent4.Text = "&4 " & Microsoft.VisualBasic.Right(file4, Len(file4) - InStrRev(file4, "\"))
        End If
        If Not (file5 = vbNullString) Then
            Me.regkeymru.SetValue("5", file5)
            Me.mnuFileRecent5.Visible = True
            Me.mnuFileRecent5.Text = "&5 " & Microsoft.VisualBasic.Right(file5, Len(file5) - InStrRev(file5, "\"))
        End If
        If Me.mnuFileRecent1.Visible Or Me.mnuFileRecent2.Visible Or Me.mnuFileRecent3.Visible Or Me.mnuFileRecent4.Visible Or Me.mnuFileRecent5.Visible Then
            Me.mnuFileSep1.Visible = True
        End If

    End Sub
#End Region

#Region " - 'picIntro': click on labels and icons "
    ''' <summary>
    ''' MousePosition is in screen coordinates, so the form, panel and picture offsets are
    ''' subtracted to get a point inside the picture. With the form at (100,100), the panel at
    ''' (20,30) and the picture at (0,0), a click at screen (430,420) gives (310,290). That point
    ''' lies in the "play" zone and selects tab 3.
    ''' </summary>
    Private Sub picIntro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picIntro.Click
        Dim lXpos As Integer = MousePosition.X - (Me.picIntro.Left + Me.pnlIntro.Left + Me.Left)
        Dim lYpos As Integer = MousePosition.Y - (Me.picIntro.Top + Me.pnlIntro.Top + Me.Top)
        ' The comparisons are strict, so the "features" zone covers x 299 to 331 and y 225 to 237.
        ' The three zones do not overlap vertically, so at most one branch runs. Each hit hides
        ' the intro panel and selects a tab.
        If lXpos > 298 And lXpos < 332 And lYpos > 224 And lYpos < 238 Then ' label "features"
            Me.pnlIntro.Enabled = False
            Me.pnlIntro.Visible = False
            Me.pnlIntro.SendToBack()
            Me.lblLineMask.SendToBack()
            Me.tbcMain.SelectedIndex = 0
        End If
        If lXpos > 298 And lXpos < 350 And lYpos > 254 And lYpos < 268 Then ' label "user presets"
            Me.pnlIntro.Enabled = False
            Me.pnlIntro.Visible = False
            Me.pnlIntro.SendToBack()
            Me.lblLineMask.SendToBack()
            Me.tbcMain.SelectedIndex = 1
        End If
        If lXpos > 298 And lXpos < 324 And lYpos > 282 And lYpos < 298 Then ' label "play"
            Me.pnlIntro.Enabled = False
            Me.pnlIntro.Visible = False
            Me.pnlIntro.SendToBack()
            Me.lblLineMask.SendToBack()
            Me.tbcMain.SelectedIndex = 3
        End If
    End Sub
    ''' <summary>
    ''' The hand cursor uses the same three zones as picIntro_Click. Both handlers must change
    ''' together, or the cursor and the clickable areas will disagree.
    ''' </summary>
    Private Sub picIntro_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picIntro.MouseMove
        Dim lXpos As Integer = MousePosition.X - (Me.picIntro.Left + Me.pnlIntro.Left + Me.Left)
        Dim lYpos As Integer = MousePosition.Y - (Me.picIntro.Top + Me.pnlIntro.Top + Me.Top)
        If lXpos > 298 And lXpos < 332 And lYpos > 224 And lYpos < 238 Then ' label "features"
            Me.picIntro.Cursor = Cursors.Hand
        ElseIf lXpos > 298 And lXpos < 350 And lYpos > 254 And lYpos < 268 Then ' label "user presets"
            Me.picIntro.Cursor = Cursors.Hand
        ElseIf lXpos > 298 And lXpos < 324 And lYpos > 282 And lYpos < 298 Then ' label "play"
            Me.picIntro.Cursor = Cursors.Hand
        Else
            Me.picIntro.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Draws a one-pixel-wide rectangle at x 664 in the intro background colour, which appears as a
    ''' thin vertical line down the picture.
    ''' </summary>
    Private Sub picIntro_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picIntro.Paint
        Dim linePen As Pen
        Dim drawrect As New Rectangle(664, 1, 1, 398)
        linePen = New Pen(FromArgb(233, 238, 243))
        e.Graphics.DrawRectangle(linePen, drawrect)
        linePen.Dispose()
    End Sub
    Private Sub pnlIntro_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlIntro.Paint
        Dim fillbrush As Brush
        Dim linePen As Pen
        ' GDI+ draws a rectangle outline one pixel wider and taller than its size. Using Width - 1
        ' and Height - 1 keeps the right and bottom border inside the panel.
        Dim drawrect As New Rectangle(0, 0, pnlIntro.Width - 1, pnlIntro.Height - 1)
        linePen = New Pen(FromArgb(51, 51, 102))
        fillbrush = New SolidBrush(FromArgb(233, 238, 243))
        e.Graphics.FillRectangle(fillbrush, drawrect)
        e.Graphics.DrawRectangle(linePen, drawrect)
        fillbrush.Dispose()
        linePen.Dispose()
    End Sub
#End Region

#Region "menu item events"

#Region "Menu 'FILE'"
    ''' <summary>
    ''' Puts a data file on the play tab, with its change log, end notation and original revision
    ''' analysis beside it, as Browse finds them.
    ''' </summary>
    Private Sub openPlayFile(ByVal idfPath As String)
        ' The last four characters are assumed to be the extension. C:\d\s1.idf gives base
        ' C:\d\s1, then C:\d\s1.xml, C:\d\s1-endnotation.xml and C:\d\s1-revisionanalysis.xml. A
        ' path shorter than four characters makes Substring throw.
        Dim baseName As String = idfPath.Substring(0, idfPath.Length - 4)
        txtPlayOpenPath.Text = idfPath
        txtPlayChangeEventPath.Text = baseName & ".xml"
        txtPlayEndNotationPath.Text = baseName & "-endnotation.xml"
        txtPlayOrigRevAnalysisPath.Text = baseName & "-revisionanalysis.xml"
        ' Clearing the custom path and checking the original option makes Play use the revision
        ' analysis beside the new data file.
        txtPlayCustomRevAnalysisPath.Text = Nothing
        radPlayOrigRevAnalysis.Checked = True
    End Sub
    ''' <summary>
    ''' The openMRU and openTab settings, both 0 or 1, decide which tab receives the file. Only the
    ''' play-tab branches put the file on the play tab, through openPlayFile.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        ' The dialog opens in the stored default path, or in the user's documents folder when none
        ' is stored.
        Me.ofd.InitialDirectory = regkeysetts.GetValue("default path", Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\")
        Me.ofd.Title = "Open datafile ..."
        Me.ofd.Filter = "inputlog data file (*.idf)|*.idf"
        Dim res As DialogResult = Me.ofd.ShowDialog()
        If res = Windows.Forms.DialogResult.OK Then
            Dim file As System.IO.FileInfo
            ' Both settings are read with a default of 0, so a missing value behaves like 0. For
            ' example, with openMRU 0, openTab 1 and tab 0 showing, the file goes to tab 3 and is
            ' loaded there.
            Dim openMRU As Long = regkeysetts.GetValue("openMRU", 0L)
            Dim openTab As Long = regkeysetts.GetValue("openTab", 0L)
            file = New System.IO.FileInfo(Me.ofd.FileName)
            ' Only the .idf file's existence is checked here. openPlayFile fills in the companion
            ' paths without checking them, and this path does not add the file to the recent list.
            If file.Exists() Then
                If openMRU = 1 Then
                    If openTab = 1 Then
                        tbcMain.SelectedIndex = 3
                        openPlayFile(Me.ofd.FileName)
                    Else
                        tbcMain.SelectedIndex = 1
                    End If
                Else
                    ' When openMRU is 0, a current tab of 1 or 3 is kept, and any other tab falls
                    ' back to the openTab choice.
                    Select Case Me.tbcMain.SelectedIndex
                        Case 1
                            Me.tbcMain.SelectedIndex = 1
                        Case 3
                            Me.tbcMain.SelectedIndex = 3
                            openPlayFile(Me.ofd.FileName)
                        Case Else
                            If openTab = 1 Then
                                tbcMain.SelectedIndex = 3
                                openPlayFile(Me.ofd.FileName)
                            Else
                                tbcMain.SelectedIndex = 1
                            End If
                    End Select
                End If
                ' Opening a file also hides the intro panel if it is still showing.
                If Me.pnlIntro.Enabled = True Then
                    Me.pnlIntro.Enabled = False
                    Me.pnlIntro.Visible = False
                    Me.pnlIntro.SendToBack()
                End If
            Else
                MsgBox("This file doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
            End If
        Else '(user cancelled...)
        End If
    End Sub
    ''' <summary>
    ''' Routes the path in recent slot 1 the same way File &gt; Open routes a chosen file. Opening a
    ''' recent entry does not reorder the list, and a file that no longer exists only brings up the
    ''' message, leaving its slot in place.
    ''' </summary>
    Private Sub mnuFileRecent1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRecent1.Click
        Dim fileopen As Long = regkeysetts.GetValue("openMRU", 0L)
        Dim openTab As Long = regkeysetts.GetValue("openTab", 0L)
        Dim fileString As String = CStr(regkeymru.GetValue("1", Nothing))
        Dim file As New System.IO.FileInfo(fileString)
        If Not fileString = vbNullString And file.Exists() Then
            If fileopen = 1 Then
                If openTab = 1 Then
                    tbcMain.SelectedIndex = 3
                    openPlayFile(fileString)
                Else
                    tbcMain.SelectedIndex = 1
                End If
            Else
                Select Case Me.tbcMain.SelectedIndex
                    Case 1
                        Me.tbcMain.SelectedIndex = 1
                    Case 3
                        Me.tbcMain.SelectedIndex = 3
                        openPlayFile(fileString)
                    Case Else
                        If openTab = 1 Then
                            tbcMain.SelectedIndex = 3
                            openPlayFile(fileString)
                        Else
                            tbcMain.SelectedIndex = 1
                        End If
                End Select
            End If
            If Me.pnlIntro.Enabled = True Then
                Me.pnlIntro.Enabled = False
                Me.pnlIntro.Visible = False
                Me.pnlIntro.SendToBack()
            End If
        Else
            MsgBox("This file doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
        End If
    End Sub
    ''' <summary>
    ''' Same routing as mnuFileRecent1_Click, using recent slot 2.
    ''' </summary>
    Private Sub mnuFileRecent2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRecent2.Click
        Dim fileopen As Long = regkeysetts.GetValue("openMRU", 0L)
        Dim openTab As Long = regkeysetts.GetValue("openTab", 0L)
        Dim fileString As String = CStr(regkeymru.GetValue("2", Nothing))
        Dim file As New System.IO.FileInfo(fileString)
        If Not fileString = vbNullString And file.Exists() Then
            If fileopen = 1 Then
                If openTab = 1 Then
                    tbcMain.SelectedIndex = 3
                    openPlayFile(fileString)
                Else
                    tbcMain.SelectedIndex = 1
                End If
            Else
                Select Case Me.tbcMain.SelectedIndex
                    Case 1
                        Me.tbcMain.SelectedIndex = 1
                    Case 3
                        Me.tbcMain.SelectedIndex = 3
                        openPlayFile(fileString)
                    Case Else
                        If openTab = 1 Then
                            tbcMain.SelectedIndex = 3
                            openPlayFile(fileString)
                        Else
                            tbcMain.SelectedIndex = 1
                        End If
                End Select
            End If
            If Me.pnlIntro.Enabled = True Then
                Me.pnlIntro.Enabled = False
                Me.pnlIntro.Visible = False
                Me.pnlIntro.SendToBack()
            End If
        Else
            MsgBox("This file doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
        End If
    End Sub
    ''' <summary>
    ''' Same routing as mnuFileRecent1_Click, using recent slot 3.
    ''' </summary>
    Private Sub mnuFileRecent3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRecent3.Click
        Dim fileopen As Long = regkeysetts.GetValue("openMRU", 0L)
        Dim openTab As Long = regkeysetts.GetValue("openTab", 0L)
        Dim fileString As String = CStr(regkeymru.GetValue("3", Nothing))
        Dim file As New System.IO.FileInfo(fileString)
        If Not fileString = vbNullString And file.Exists() Then
            If fileopen = 1 Then
                If openTab = 1 Then
                    tbcMain.SelectedIndex = 3
                    openPlayFile(fileString)
                Else
                    tbcMain.SelectedIndex = 1
                End If
            Else
                Select Case Me.tbcMain.SelectedIndex
                    Case 1
                        Me.tbcMain.SelectedIndex = 1
                    Case 3
                        Me.tbcMain.SelectedIndex = 3
                        openPlayFile(fileString)
                    Case Else
                        If openTab = 1 Then
                            tbcMain.SelectedIndex = 3
                            openPlayFile(fileString)
                        Else
                            tbcMain.SelectedIndex = 1
                        End If
                End Select
            End If
            If Me.pnlIntro.Enabled = True Then
                Me.pnlIntro.Enabled = False
                Me.pnlIntro.Visible = False
                Me.pnlIntro.SendToBack()
            End If
        Else
            MsgBox("This file doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
        End If
    End Sub
    ''' <summary>
    ''' Same routing as mnuFileRecent1_Click, using recent slot 4.
    ''' </summary>
    Private Sub mnuFileRecent4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRecent4.Click
        Dim fileopen As Long = regkeysetts.GetValue("openMRU", 0L)
        Dim openTab As Long = regkeysetts.GetValue("openTab", 0L)
        Dim fileString As String = CStr(regkeymru.GetValue("4", Nothing))
        Dim file As New System.IO.FileInfo(fileString)
        If Not fileString = vbNullString And file.Exists() Then
            If fileopen = 1 Then
                If openTab = 1 Then
                    tbcMain.SelectedIndex = 3
                    openPlayFile(fileString)
                Else
                    tbcMain.SelectedIndex = 1
                End If
            Else
                Select Case Me.tbcMain.SelectedIndex
                    Case 1
                        Me.tbcMain.SelectedIndex = 1
                    Case 3
                        Me.tbcMain.SelectedIndex = 3
                        openPlayFile(fileString)
                    Case Else
                        If openTab = 1 Then
                            tbcMain.SelectedIndex = 3
                            openPlayFile(fileString)
                        Else
                            tbcMain.SelectedIndex = 1
                        End If
                End Select
            End If
            If Me.pnlIntro.Enabled = True Then
                Me.pnlIntro.Enabled = False
                Me.pnlIntro.Visible = False
                Me.pnlIntro.SendToBack()
            End If
        Else
            MsgBox("This file doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
        End If
    End Sub
    ''' <summary>
    ''' Same routing as mnuFileRecent1_Click, using recent slot 5.
    ''' </summary>
    Private Sub mnuFileRecent5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRecent5.Click
        Dim fileopen As Long = regkeysetts.GetValue("openMRU", 0L)
        Dim openTab As Long = regkeysetts.GetValue("openTab", 0L)
        Dim fileString As String = CStr(regkeymru.GetValue("5", Nothing))
        Dim file As New System.IO.FileInfo(fileString)
        If Not fileString = vbNullString And file.Exists() Then
            If fileopen = 1 Then
                If openTab = 1 Then
                    tbcMain.SelectedIndex = 3
                    openPlayFile(fileString)
                Else
                    tbcMain.SelectedIndex = 1
                End If
            Else
                Select Case Me.tbcMain.SelectedIndex
                    Case 1
                        Me.tbcMain.SelectedIndex = 1
                    Case 3
                        Me.tbcMain.SelectedIndex = 3
                        openPlayFile(fileString)
                    Case Else
                        If openTab = 1 Then
                            tbcMain.SelectedIndex = 3
                            openPlayFile(fileString)
                        Else
                            tbcMain.SelectedIndex = 1
                        End If
                End Select
            End If
            If Me.pnlIntro.Enabled = True Then
                Me.pnlIntro.Enabled = False
                Me.pnlIntro.Visible = False
                Me.pnlIntro.SendToBack()
            End If
        Else
            MsgBox("This file doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
        End If
    End Sub
    ''' <summary>
    ''' Closing the form raises mainForm_Closing, which closes the registry keys.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Menu 'TOOLS'"
    ''' <summary>
    ''' Starts the batch executable from the startup folder and then closes this form. Shell returns
    ''' once the process is started, without waiting for it to finish.
    ''' </summary>
    Private Sub mnuToolsBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsBatch.Click
        Dim res As Integer = MsgBox("This action will close Inputlog. Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Inputlog")
        If res = vbYes Then
            Shell(Application.StartupPath + "\BatchTool.exe", AppWinStyle.NormalFocus)
            Me.Close()
        Else : Exit Sub
        End If
    End Sub
    Private Sub mnuToolsSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsSettings.Click

    End Sub
#End Region

#Region "Menu 'HELP'"
    ''' <summary>
    ''' The help handlers all open the file named in HelpNamespace, which Load sets. Each differs
    ''' only in the page or navigator it opens.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub
    Private Sub mnuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpIndex.Click
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Index)
    End Sub
    Private Sub mnuHelpSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSearch.Click
        ' Find with an empty keyword opens the help search page without a search term.
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Find, "")
    End Sub
    Private Sub mnuHelpGettingStarted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpGettingStarted.Click
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Topic, "Introduction_Getting started.html")
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Help.ShowHelp(Me, Me.HelpProvider1.HelpNamespace, HelpNavigator.Topic, "introduction_About us.html")
    End Sub
#End Region

#End Region

#Region "Tabcontrol Change Events"

    ''' <summary>
    ''' Any click on the tab strip dismisses the intro panel, as choosing a link on the intro
    ''' picture does.
    ''' </summary>
    Private Sub tbcMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcMain.Click
        Me.pnlIntro.Enabled = False
        Me.pnlIntro.Visible = False
        Me.pnlIntro.SendToBack()
        Me.lblLineMask.SendToBack()
    End Sub

    ''' <summary>
    ''' The newly shown tab's group boxes get fresh rectangles before painting. The threshold is
    ''' read with a default of 2 and scaled by 1000, so 2 gives 2000.
    ''' </summary>
    Private Sub tbcMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcMain.SelectedIndexChanged
        CalculateRectangles(tbcMain)
        Dim lIdleTime As Integer
        Dim dThreshold As Double
        dThreshold = regkeysetts.GetValue("threshold", 2)
        lIdleTime = dThreshold * 1000
    End Sub

#End Region

#Region " tab PLAY "

    ''' <summary>
    ''' Opens the Play topic of the shared help file, with the button as parent of the help window.
    ''' </summary>
    Private Sub btnPlayHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayHelp.Click
        Help.ShowHelp(Me.btnPlayHelp, Me.HelpProvider1.HelpNamespace, HelpNavigator.Topic, "Play.html")
    End Sub
    ''' <summary>
    ''' Checking Percentage switches to VARIABLE pauses and enables only the percentage box.
    ''' Unchecking it clears that box's text.
    ''' </summary>
    Private Sub radPlayPercentage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayPercentage.CheckedChanged
        If radPlayPercentage.Checked Then
            cmbPlayPercentage.Focus()
            mPauseStyle = EnumPauseStyle.VARIABLE
            If cmbPlayPercentage.SelectedItem IsNot Nothing Then
                ' SelectedItem is converted to Integer implicitly, so a list item whose text is
                ' not a plain number would throw here.
                selectedPct = cmbPlayPercentage.SelectedItem
            Else
                ' With nothing selected in the list, the last stored percentage is put back as the
                ' selected item.
                cmbPlayPercentage.SelectedItem = CStr(selectedPct)
            End If
            cmbPlayPercentage.Enabled = True
            cmbPlayPauses.Enabled = False
        Else
            ' The empty text raises cmbPlayPercentage_TextChanged, which leaves an empty box
            ' without rechecking this button.
            cmbPlayPercentage.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Checking Pauses switches to FIXED pauses and enables only the fixed-value box. Unchecking it
    ''' clears that box.
    ''' </summary>
    Private Sub radPlayPauses_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayPauses.CheckedChanged
        If radPlayPauses.Checked Then
            cmbPlayPauses.Focus()
            mPauseStyle = EnumPauseStyle.FIXED
            ' The percentage goes back to 100 so that a later switch to VARIABLE does not carry
            ' over an old scaling.
            selectedPct = 100
            cmbPlayPercentage.Enabled = False
            cmbPlayPauses.Enabled = True
        Else
            cmbPlayPauses.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Typing in either box selects its radio button, which switches the pause style and enables
    ''' the matching box. Clearing a box, as its radio button does when another is picked, does not.
    ''' </summary>
    Private Sub cmbPlayPercentage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlayPercentage.TextChanged
        If Not cmbPlayPercentage.Text = vbNullString Then radPlayPercentage.Checked = True
    End Sub
    Private Sub cmbPlayPauses_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlayPauses.TextChanged
        If Not cmbPlayPauses.Text = vbNullString Then radPlayPauses.Checked = True
    End Sub
    ''' <summary>
    ''' Checks that the text converts to an integer and keeps it as the pause. e.Cancel is never
    ''' set, so focus always leaves the box, with bad text cleared first.
    ''' </summary>
    Private Sub cmbPlayPauses_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbPlayPauses.Validating
        Try
            If Not cmbPlayPauses.Text = vbNullString Then
                ' CInt accepts any numeric text and rounds fractions, so "1500" gives 1500 and
                ' "12.6" gives 13. Text that is not numeric throws and ends up in the Catch.
                Dim newFixed As Integer = CInt(cmbPlayPauses.Text)
                selectedPause = newFixed
            End If
        Catch ex As Exception
            MsgBox("Insert a number in the pauses dropdownbox", MsgBoxStyle.Exclamation)
            cmbPlayPauses.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Drops a trailing "%" before converting, and keeps the value as the percentage. Text that is
    ''' not a number shows the message and is cleared.
    ''' </summary>
    Private Sub cmbPlayPercentage_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbPlayPercentage.Validating
        Try
            If Not cmbPlayPercentage.Text = vbNullString Then
                ' Only trailing percent signs are removed, so "80%" gives 80, while "%80" still
                ' throws and is cleared.
                Dim newPct As Integer = CInt(cmbPlayPercentage.Text.TrimEnd("%"c))
                selectedPct = newPct
            End If
        Catch ex As Exception
            MsgBox("Insert a number in the percentage dropdownbox", MsgBoxStyle.Exclamation)
            cmbPlayPercentage.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Only the data file path is cleared. The companion paths and the revision analysis choice are
    ''' left as they are, and the pause style goes back to Normal.
    ''' </summary>
    Private Sub btnPlayReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayReset.Click
        Dim l As Label
        Me.txtPlayOpenPath.Text = ""
        Me.radPlayNormal.Checked = True
        For Each l In Me.grpPlayPartProfile.Controls
            ' Only labels whose Tag is "2" are emptied, so the other labels in the group keep
            ' their text.
            If TypeOf (l) Is Label And l.Tag Is "2" Then
                l.Text = ""
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills two strips along the top of the group box, 0 to 9 and 145 to 295, with the light
    ''' background colour. These strips lie under where GroupLineColor2_Paint draws the top border
    ''' line.
    ''' </summary>
    Private Sub grpPlayPartProfile_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grpPlayPartProfile.Paint
        Dim fillbrush As Brush
        Dim drawrect1 As New Rectangle(0, 0, 9, 7)
        Dim drawrect2 As New Rectangle(145, 0, 150, 7)
        fillbrush = New SolidBrush(FromArgb(247, 247, 247))
        e.Graphics.FillRectangle(fillbrush, drawrect1)
        e.Graphics.FillRectangle(fillbrush, drawrect2)
        fillbrush.Dispose()
    End Sub
    ''' <summary>
    ''' Unlike File &gt; Open, Browse checks every companion file before filling the form and adds
    ''' the data file to the recent list.
    ''' </summary>
    Private Sub btnPlayBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayBrowse.Click
        Me.ofd.InitialDirectory = regkeysetts.GetValue("default path", Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\")
        Me.ofd.Title = "open datafile ..."
        Me.ofd.Filter = "inputlog data file (*.idf)|*.idf"
        Console.WriteLine(Me.ofd.Title)
        Dim res As DialogResult = Me.ofd.ShowDialog()
        If res = Windows.Forms.DialogResult.OK Then
            Dim idfPath As String = Me.ofd.FileName
            Dim changeEventPath As String
            Dim origRevAnalysisPath As String
            Dim endNotationPath As String
            Dim idfLen As Integer = idfPath.Length
            ' Same derivation as openPlayFile. s1.idf gives s1.xml, s1-endnotation.xml and
            ' s1-revisionanalysis.xml in the same folder.
            Dim baseName As String = idfPath.Substring(0, idfLen - 4)
            changeEventPath = baseName & ".xml"
            endNotationPath = baseName & "-endnotation.xml"
            origRevAnalysisPath = baseName & "-revisionanalysis.xml"

            '' check if the necesary files (as mentioned in the previous step) exist.


            Dim idfFile As New System.IO.FileInfo(idfPath)
            Dim changeEventFile As New System.IO.FileInfo(changeEventPath)
            Dim endNotationFile As New System.IO.FileInfo(endNotationPath)
            Dim origRevAnalysisFile As New System.IO.FileInfo(origRevAnalysisPath)
            Dim fileMissing As String = Nothing
            ' Checks run in a fixed order, and only the first missing file is reported. If s1.xml
            ' and s1-endnotation.xml are both absent, only s1.xml is named.
            If Not idfFile.Exists Then
                fileMissing = idfPath
            ElseIf Not changeEventFile.Exists Then
                fileMissing = changeEventPath
            ElseIf Not endNotationFile.Exists Then
                fileMissing = endNotationPath
            ElseIf Not origRevAnalysisFile.Exists Then
                fileMissing = origRevAnalysisPath
            End If

            ' On success, all four paths are shown, the original analysis is selected, the file
            ' enters the recent list, and both analysis options become available.
            If fileMissing Is Nothing Then
                ' at this point, all necessary files exist.
                txtPlayOpenPath.Text = idfPath
                txtPlayChangeEventPath.Text = changeEventPath
                txtPlayEndNotationPath.Text = endNotationPath
                txtPlayOrigRevAnalysisPath.Text = origRevAnalysisPath
                txtPlayCustomRevAnalysisPath.Text = Nothing
                radPlayOrigRevAnalysis.Checked = True
                putRecentFile(ofd.FileName)
                radPlayOrigRevAnalysis.Enabled = True
                radPlayCustomRevAnalysis.Enabled = True
            Else
                MsgBox("The file '" & fileMissing & "' doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
                ' On failure, both analysis options are disabled and the companion boxes are
                ' emptied. txtPlayOpenPath keeps whatever it held before.
                radPlayOrigRevAnalysis.Enabled = False
                radPlayCustomRevAnalysis.Enabled = False
                txtPlayChangeEventPath.Text = Nothing
                txtPlayOrigRevAnalysisPath.Text = Nothing
                txtPlayEndNotationPath.Text = Nothing
            End If
        Else                ' user pressed Cancel button in FileOpenDialog...
        End If
        ' Focus returns to the path box whether the dialog was confirmed or cancelled.
        txtPlayOpenPath.Focus()
    End Sub
    ''' <summary>
    ''' Checks run in order: data file, then the custom analysis path, then the pause value, then
    ''' the views. The first failure shows its message and stops.
    ''' </summary>
    Private Sub btnPlayPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayPlay.Click
        If txtPlayOpenPath.Text = vbNullString Then
            MsgBox("Please open a file first...", MsgBoxStyle.Exclamation, "Inputlog")
            Exit Sub
        End If

        ' A custom analysis path is required only while the custom option is checked. When it is
        ' missing, focus moves to the button that picks it.
        If radPlayCustomRevAnalysis.Checked Then
            If txtPlayCustomRevAnalysisPath.Text = vbNullString Then
                MsgBox("Please choose a revision analysis file first...", MsgBoxStyle.Exclamation, "Inputlog")
                btnPlayRevisionAnalysisPath.Focus()
                Exit Sub
            End If
        End If
        ' Clicking Play moves focus off a combo box, so its Validating handler has already stored
        ' the number or cleared bad text. Cleared text is caught here.
        If Me.radPlayPercentage.Checked And Me.cmbPlayPercentage.Text = vbNullString Then
            MsgBox("Please enter or select a percentage.", MsgBoxStyle.Exclamation, "Inputlog")
            Exit Sub
        ElseIf Me.radPlayPauses.Checked And Me.cmbPlayPauses.Text = vbNullString Then
            MsgBox("Please enter or select a fixed value.", MsgBoxStyle.Exclamation, "Inputlog")
            Exit Sub
        Else
            ' Each checked view adds its EnumView value to eView. If none is checked, eView stays
            ' EnumView.None and no form is built.
            Dim eView As EnumView = EnumView.None
            If Me.chkPlayViewRevByRev.Checked Then
                eView += EnumView.RevByRev
            End If
            If Me.chkPlayViewEventByEvent.Checked Then
                eView += EnumView.EventByEvent
            End If
            If Me.chkPlayViewGraph.Checked Then
                eView += EnumView.Chart
            End If
            If Me.chkPlayViewParam.Checked Then
                eView += EnumView.AnalysisParameters
            End If
            If eView = EnumView.None Then
                MsgBox("Select at least one view on the data", MsgBoxStyle.Exclamation, "Inputlog")
            Else
                Dim replayFrm As ReplayForm
                ' The two calls differ only in which revision analysis path they pass. The change
                ' event and end notation paths come from their text boxes, not from
                ' txtPlayOpenPath.
                If radPlayCustomRevAnalysis.Checked Then
                    replayFrm = New ReplayForm(txtPlayChangeEventPath.Text, txtPlayEndNotationPath.Text, txtPlayCustomRevAnalysisPath.Text, eView, mPauseStyle, selectedPct, selectedPause, "none")
                Else
                    replayFrm = New ReplayForm(txtPlayChangeEventPath.Text, txtPlayEndNotationPath.Text, txtPlayOrigRevAnalysisPath.Text, eView, mPauseStyle, selectedPct, selectedPause, "none")
                End If
                ' Show is not modal, so each click opens a further replay window while this form
                ' stays usable.
                replayFrm.Show()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Draws a border for the group box from the rectangle stored in its Tag. For a stored
    ''' (3,16,200,100), the offset gives Left 0 and Top 2, and the resizing gives Right 204 and
    ''' Bottom 117.
    ''' </summary>
    Private Sub GroupLineColor1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grpPlayPlay.Paint, grpPlayDataInfo.Paint
        Dim myGroupBox As GroupBox = sender
        Dim myRect As Rectangle = DirectCast(myGroupBox.Tag, Rectangle)
        Dim myPen As New Pen(FromArgb(217, 227, 237))
        Dim myFontSize As SizeF = e.Graphics.MeasureString(myGroupBox.Text, myGroupBox.Font)
        Dim myGroupBoxTextLength As Integer = CInt(myFontSize.Width)
        myRect.Offset(-3, -14)
        myRect.Height += 15
        myRect.Width += 4

        ' The top edge is drawn in two pieces to leave a gap for the caption. With a caption 60
        ' pixels wide, the lines cover x 0 to 8 and 68 to 204.
        e.Graphics.DrawLine(myPen, myRect.Left, myRect.Top, myRect.Left + 8, myRect.Top)
        e.Graphics.DrawLine(myPen, myRect.Left + myGroupBoxTextLength + 8, myRect.Top, myRect.Right, myRect.Top)
        e.Graphics.DrawLine(myPen, myRect.Left, myRect.Top, myRect.Left, myRect.Bottom)
        e.Graphics.DrawLine(myPen, myRect.Left, myRect.Bottom, myRect.Right, myRect.Bottom)
        e.Graphics.DrawLine(myPen, myRect.Right, myRect.Top, myRect.Right, myRect.Bottom)
        myPen.Dispose()

    End Sub
    ''' <summary>
    ''' Same border as GroupLineColor1_Paint, but offset by (-3,-11) and grown by 12 in height, with
    ''' the top edge drawn one pixel higher.
    ''' </summary>
    Private Sub GroupLineColor2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grpPlayPartProfile.Paint
        Dim myGroupBox As GroupBox = sender
        Dim myRect As Rectangle = DirectCast(myGroupBox.Tag, Rectangle)
        Dim myPen As New Pen(FromArgb(217, 227, 237))
        Dim myFontSize As SizeF = e.Graphics.MeasureString(myGroupBox.Text, myGroupBox.Font)
        Dim myGroupBoxTextLength As Integer = CInt(myFontSize.Width)
        myRect.Offset(-3, -11)
        myRect.Height += 12
        myRect.Width += 4

        e.Graphics.DrawLine(myPen, myRect.Left, myRect.Top - 1, myRect.Left + 8, myRect.Top - 1)
        e.Graphics.DrawLine(myPen, myRect.Left + myGroupBoxTextLength + 8, myRect.Top - 1, myRect.Right, myRect.Top - 1)
        e.Graphics.DrawLine(myPen, myRect.Left, myRect.Top, myRect.Left, myRect.Bottom)
        e.Graphics.DrawLine(myPen, myRect.Left, myRect.Bottom, myRect.Right, myRect.Bottom)
        e.Graphics.DrawLine(myPen, myRect.Right, myRect.Top, myRect.Right, myRect.Bottom)
        myPen.Dispose()

    End Sub
    ''' <summary>
    ''' Walks the control tree depth first, storing each GroupBox's DisplayRectangle in its Tag,
    ''' including group boxes nested inside other containers. Any other value in a group box's Tag
    ''' is overwritten.
    ''' </summary>
    Public Sub CalculateRectangles(ByVal o As Control)
        For Each child As Control In o.Controls
            CalculateRectangles(child)
            If TypeOf child Is GroupBox Then
                CType(child, GroupBox).Tag = CType(child, GroupBox).DisplayRectangle
            End If
        Next
    End Sub
    ''' <summary>
    ''' The browse button for a custom analysis file is usable only while the custom option is
    ''' checked.
    ''' </summary>
    Private Sub radPlayCustomRevAnalysis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayCustomRevAnalysis.CheckedChanged
        btnPlayRevisionAnalysisPath.Enabled = radPlayCustomRevAnalysis.Checked
    End Sub
    Private Sub btnPlayRevisionAnalysisPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayRevisionAnalysisPath.Click
        ' The dialog opens pre-filled with the original analysis file, so confirming it unchanged
        ' selects that same file as the custom one.
        Me.ofd.FileName = txtPlayOrigRevAnalysisPath.Text
        Me.ofd.InitialDirectory = regkeysetts.GetValue("default path", Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\")
        Me.ofd.Title = "Open revision analysis file ..."
        Me.ofd.Filter = "revision analysis file (*.xml)|*.xml"
        Dim res As DialogResult = Me.ofd.ShowDialog()
        If res = Windows.Forms.DialogResult.OK Then
            Dim file As System.IO.FileInfo = New System.IO.FileInfo(Me.ofd.FileName)
            If file.Exists() Then
                txtPlayCustomRevAnalysisPath.Text = Me.ofd.FileName

            Else
                MsgBox("This file doesn't exist.", MsgBoxStyle.Exclamation, "Inputlog")
                ' Checking the original option unchecks the custom one, and
                ' radPlayCustomRevAnalysis_CheckedChanged then disables the browse button.
                Me.radPlayOrigRevAnalysis.Checked = True
            End If
        End If
        Me.txtPlayCustomRevAnalysisPath.Focus()
    End Sub
    ''' <summary>
    ''' A list pick stores the percentage at once, just as Validating does for typed text. With no
    ''' pick, the stored value is put back as the selected item.
    ''' </summary>
    Private Sub cmbPlayPercentage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlayPercentage.SelectedIndexChanged
        If cmbPlayPercentage.SelectedItem IsNot Nothing Then
            selectedPct = cmbPlayPercentage.SelectedItem
        Else
            cmbPlayPercentage.SelectedItem = CStr(selectedPct)
        End If
    End Sub
    ''' <summary>
    ''' A list pick sets selectedPause, as a typed value does in cmbPlayPauses_Validating. With no
    ''' pick, the last stored value is put back into the box.
    ''' </summary>
    Private Sub cmbPlayPauses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlayPauses.SelectedIndexChanged
        If cmbPlayPauses.SelectedItem IsNot Nothing Then
            selectedPause = cmbPlayPauses.SelectedItem
        Else
            cmbPlayPauses.SelectedItem = CStr(selectedPause)
        End If
    End Sub
    ''' <summary>
    ''' Normal play is VARIABLE pauses at 100 percent with both boxes disabled. The handler runs on
    ''' every change of this button, whether it becomes checked or unchecked.
    ''' </summary>
    Private Sub radPlayNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPlayNormal.CheckedChanged
        mPauseStyle = EnumPauseStyle.VARIABLE
        selectedPct = 100
        cmbPlayPercentage.Enabled = False
        cmbPlayPauses.Enabled = False
    End Sub
#End Region

End Class
