<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReplayTab
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents picIntro As System.Windows.Forms.PictureBox
    Friend WithEvents pnlIntro As System.Windows.Forms.Panel
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtraSep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpSep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpGettingStarted As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpIndex As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsBatch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsConvers As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileRecent1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileRecent5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileRecent4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileRecent3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileRecent2 As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lblLineMask As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents tbcMain As System.Windows.Forms.TabControl
    Friend WithEvents tbpPlay As System.Windows.Forms.TabPage
    Friend WithEvents btnPlayPlay As System.Windows.Forms.Button
    Friend WithEvents btnPlayReset As System.Windows.Forms.Button
    Friend WithEvents btnPlayHelp As System.Windows.Forms.Button
    Friend WithEvents grpPlayPlay As System.Windows.Forms.GroupBox
    Friend WithEvents grpPlayDataInfo As System.Windows.Forms.GroupBox
    Friend WithEvents btnPlayBrowse As System.Windows.Forms.Button
    Friend WithEvents txtPlayOpenPath As System.Windows.Forms.TextBox
    Friend WithEvents lblPlayOpenFile As System.Windows.Forms.Label
    Friend WithEvents cmbPlayPercentage As System.Windows.Forms.ComboBox
    Friend WithEvents lblPlaySeconds As System.Windows.Forms.Label
    Friend WithEvents cmbPlayPauses As System.Windows.Forms.ComboBox
    Friend WithEvents radPlayPauses As System.Windows.Forms.RadioButton
    Friend WithEvents radPlayPercentage As System.Windows.Forms.RadioButton
    Friend WithEvents radPlayNormal As System.Windows.Forms.RadioButton
    Friend WithEvents ttpMain As System.Windows.Forms.ToolTip
    Friend WithEvents imgMain As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.pnlIntro = New System.Windows.Forms.Panel
        Me.picIntro = New System.Windows.Forms.PictureBox
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.mnuFileSep1 = New System.Windows.Forms.MenuItem
        Me.mnuFileRecent1 = New System.Windows.Forms.MenuItem
        Me.mnuFileRecent2 = New System.Windows.Forms.MenuItem
        Me.mnuFileRecent3 = New System.Windows.Forms.MenuItem
        Me.mnuFileRecent4 = New System.Windows.Forms.MenuItem
        Me.mnuFileRecent5 = New System.Windows.Forms.MenuItem
        Me.mnuFileSep2 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuToolsBatch = New System.Windows.Forms.MenuItem
        Me.mnuToolsConvers = New System.Windows.Forms.MenuItem
        Me.mnuExtraSep = New System.Windows.Forms.MenuItem
        Me.mnuToolsSettings = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpContents = New System.Windows.Forms.MenuItem
        Me.mnuHelpIndex = New System.Windows.Forms.MenuItem
        Me.mnuHelpSearch = New System.Windows.Forms.MenuItem
        Me.mnuHelpSep = New System.Windows.Forms.MenuItem
        Me.mnuHelpGettingStarted = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.tbpPlay = New System.Windows.Forms.TabPage
        Me.grpPlayView = New System.Windows.Forms.GroupBox
        Me.chkPlayViewGraph = New System.Windows.Forms.CheckBox
        Me.chkPlayViewParam = New System.Windows.Forms.CheckBox
        Me.chkPlayViewRevByRev = New System.Windows.Forms.CheckBox
        Me.chkPlayViewEventByEvent = New System.Windows.Forms.CheckBox
        Me.grpPlayChooseLog = New System.Windows.Forms.GroupBox
        Me.grpPlayLogRevAnalysis = New System.Windows.Forms.GroupBox
        Me.lblPlayRevAnalysisPath = New System.Windows.Forms.Label
        Me.btnPlayRevisionAnalysisPath = New System.Windows.Forms.Button
        Me.txtPlayCustomRevAnalysisPath = New System.Windows.Forms.TextBox
        Me.radPlayCustomRevAnalysis = New System.Windows.Forms.RadioButton
        Me.radPlayOrigRevAnalysis = New System.Windows.Forms.RadioButton
        Me.txtPlayOrigRevAnalysisPath = New System.Windows.Forms.TextBox
        Me.lblEndNotationPath = New System.Windows.Forms.Label
        Me.lblPlayChangeEventPath = New System.Windows.Forms.Label
        Me.txtPlayEndNotationPath = New System.Windows.Forms.TextBox
        Me.txtPlayChangeEventPath = New System.Windows.Forms.TextBox
        Me.grpPlayPlay = New System.Windows.Forms.GroupBox
        Me.lblPlaySeconds = New System.Windows.Forms.Label
        Me.cmbPlayPauses = New System.Windows.Forms.ComboBox
        Me.cmbPlayPercentage = New System.Windows.Forms.ComboBox
        Me.radPlayPauses = New System.Windows.Forms.RadioButton
        Me.radPlayPercentage = New System.Windows.Forms.RadioButton
        Me.radPlayNormal = New System.Windows.Forms.RadioButton
        Me.btnPlayReset = New System.Windows.Forms.Button
        Me.btnPlayPlay = New System.Windows.Forms.Button
        Me.btnPlayHelp = New System.Windows.Forms.Button
        Me.grpPlayDataInfo = New System.Windows.Forms.GroupBox
        Me.grpPlayPartProfile = New System.Windows.Forms.GroupBox
        Me.lblPlayPartData = New System.Windows.Forms.Label
        Me.lblPlayExperData = New System.Windows.Forms.Label
        Me.lblPlayGroupData = New System.Windows.Forms.Label
        Me.lblPlaySessionData = New System.Windows.Forms.Label
        Me.lblPlaySexData = New System.Windows.Forms.Label
        Me.lblPlayAgeData = New System.Windows.Forms.Label
        Me.lblPlayPart = New System.Windows.Forms.Label
        Me.lblPlayExper = New System.Windows.Forms.Label
        Me.lblPlayGroup = New System.Windows.Forms.Label
        Me.lblPlaySession = New System.Windows.Forms.Label
        Me.lblPlaySex = New System.Windows.Forms.Label
        Me.lblPlayAge = New System.Windows.Forms.Label
        Me.btnPlayBrowse = New System.Windows.Forms.Button
        Me.lblPlayOpenFile = New System.Windows.Forms.Label
        Me.txtPlayOpenPath = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.lblLineMask = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.tbcMain = New System.Windows.Forms.TabControl
        Me.ttpMain = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIntro.SuspendLayout()
        CType(Me.picIntro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpPlay.SuspendLayout()
        Me.grpPlayView.SuspendLayout()
        Me.grpPlayChooseLog.SuspendLayout()
        Me.grpPlayLogRevAnalysis.SuspendLayout()
        Me.grpPlayPlay.SuspendLayout()
        Me.grpPlayDataInfo.SuspendLayout()
        Me.grpPlayPartProfile.SuspendLayout()
        Me.tbcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.Location = New System.Drawing.Point(664, 16)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(101, 47)
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        '
        'pnlIntro
        '
        Me.pnlIntro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlIntro.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.pnlIntro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIntro.Controls.Add(Me.picIntro)
        Me.pnlIntro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIntro.Location = New System.Drawing.Point(19, 75)
        Me.pnlIntro.Name = "pnlIntro"
        Me.pnlIntro.Size = New System.Drawing.Size(754, 474)
        Me.pnlIntro.TabIndex = 5
        '
        'picIntro
        '
        Me.picIntro.Location = New System.Drawing.Point(0, 0)
        Me.picIntro.Name = "picIntro"
        Me.picIntro.Size = New System.Drawing.Size(752, 472)
        Me.picIntro.TabIndex = 0
        Me.picIntro.TabStop = False
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuTools, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileOpen, Me.mnuFileSep1, Me.mnuFileRecent1, Me.mnuFileRecent2, Me.mnuFileRecent3, Me.mnuFileRecent4, Me.mnuFileRecent5, Me.mnuFileSep2, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 0
        Me.mnuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuFileSep1
        '
        Me.mnuFileSep1.Index = 1
        Me.mnuFileSep1.Text = "-"
        Me.mnuFileSep1.Visible = False
        '
        'mnuFileRecent1
        '
        Me.mnuFileRecent1.Index = 2
        Me.mnuFileRecent1.Shortcut = System.Windows.Forms.Shortcut.CtrlF1
        Me.mnuFileRecent1.Text = "Recent1"
        Me.mnuFileRecent1.Visible = False
        '
        'mnuFileRecent2
        '
        Me.mnuFileRecent2.Index = 3
        Me.mnuFileRecent2.Shortcut = System.Windows.Forms.Shortcut.CtrlF2
        Me.mnuFileRecent2.Text = "Recent2"
        Me.mnuFileRecent2.Visible = False
        '
        'mnuFileRecent3
        '
        Me.mnuFileRecent3.Index = 4
        Me.mnuFileRecent3.Shortcut = System.Windows.Forms.Shortcut.CtrlF3
        Me.mnuFileRecent3.Text = "Recent3"
        Me.mnuFileRecent3.Visible = False
        '
        'mnuFileRecent4
        '
        Me.mnuFileRecent4.Index = 5
        Me.mnuFileRecent4.Shortcut = System.Windows.Forms.Shortcut.CtrlF4
        Me.mnuFileRecent4.Text = "Recent4"
        Me.mnuFileRecent4.Visible = False
        '
        'mnuFileRecent5
        '
        Me.mnuFileRecent5.Index = 6
        Me.mnuFileRecent5.Shortcut = System.Windows.Forms.Shortcut.CtrlF5
        Me.mnuFileRecent5.Text = "Recent5"
        Me.mnuFileRecent5.Visible = False
        '
        'mnuFileSep2
        '
        Me.mnuFileSep2.Index = 7
        Me.mnuFileSep2.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 8
        Me.mnuFileExit.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 1
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsBatch, Me.mnuToolsConvers, Me.mnuExtraSep, Me.mnuToolsSettings})
        Me.mnuTools.Text = "&Tools"
        '
        'mnuToolsBatch
        '
        Me.mnuToolsBatch.Enabled = False
        Me.mnuToolsBatch.Index = 0
        Me.mnuToolsBatch.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.mnuToolsBatch.Text = "Bat&ch"
        '
        'mnuToolsConvers
        '
        Me.mnuToolsConvers.Enabled = False
        Me.mnuToolsConvers.Index = 1
        Me.mnuToolsConvers.Text = "Con&version"
        '
        'mnuExtraSep
        '
        Me.mnuExtraSep.Index = 2
        Me.mnuExtraSep.Text = "-"
        '
        'mnuToolsSettings
        '
        Me.mnuToolsSettings.Index = 3
        Me.mnuToolsSettings.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuToolsSettings.Text = "&Settings"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me.mnuHelpSep, Me.mnuHelpGettingStarted, Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Index = 0
        Me.mnuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpContents.Text = "&Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Index = 1
        Me.mnuHelpIndex.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.mnuHelpIndex.Text = "In&dex"
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Index = 2
        Me.mnuHelpSearch.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.mnuHelpSearch.Text = "Searc&h"
        '
        'mnuHelpSep
        '
        Me.mnuHelpSep.Index = 3
        Me.mnuHelpSep.Text = "-"
        '
        'mnuHelpGettingStarted
        '
        Me.mnuHelpGettingStarted.Index = 4
        Me.mnuHelpGettingStarted.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.mnuHelpGettingStarted.Text = "Getting started"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 5
        Me.mnuHelpAbout.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.mnuHelpAbout.Text = "&About Inputlog"
        '
        'imgMain
        '
        Me.imgMain.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgMain.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgMain.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbpPlay
        '
        Me.tbpPlay.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.tbpPlay.Controls.Add(Me.grpPlayView)
        Me.tbpPlay.Controls.Add(Me.grpPlayChooseLog)
        Me.tbpPlay.Controls.Add(Me.grpPlayPlay)
        Me.tbpPlay.Controls.Add(Me.btnPlayReset)
        Me.tbpPlay.Controls.Add(Me.btnPlayPlay)
        Me.tbpPlay.Controls.Add(Me.btnPlayHelp)
        Me.tbpPlay.Controls.Add(Me.grpPlayDataInfo)
        Me.tbpPlay.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpPlay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tbpPlay.Location = New System.Drawing.Point(4, 44)
        Me.tbpPlay.Name = "tbpPlay"
        Me.tbpPlay.Size = New System.Drawing.Size(752, 472)
        Me.tbpPlay.TabIndex = 2
        Me.tbpPlay.Text = "play"
        '
        'grpPlayView
        '
        Me.grpPlayView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpPlayView.Controls.Add(Me.chkPlayViewGraph)
        Me.grpPlayView.Controls.Add(Me.chkPlayViewParam)
        Me.grpPlayView.Controls.Add(Me.chkPlayViewRevByRev)
        Me.grpPlayView.Controls.Add(Me.chkPlayViewEventByEvent)
        Me.grpPlayView.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPlayView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.grpPlayView.Location = New System.Drawing.Point(16, 339)
        Me.grpPlayView.Name = "grpPlayView"
        Me.grpPlayView.Size = New System.Drawing.Size(344, 93)
        Me.grpPlayView.TabIndex = 31
        Me.grpPlayView.TabStop = False
        Me.grpPlayView.Text = "view"
        '
        'chkPlayViewGraph
        '
        Me.chkPlayViewGraph.AutoSize = True
        Me.chkPlayViewGraph.Checked = True
        Me.chkPlayViewGraph.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayViewGraph.Location = New System.Drawing.Point(189, 57)
        Me.chkPlayViewGraph.Name = "chkPlayViewGraph"
        Me.chkPlayViewGraph.Size = New System.Drawing.Size(60, 22)
        Me.chkPlayViewGraph.TabIndex = 3
        Me.chkPlayViewGraph.Text = "chart"
        Me.chkPlayViewGraph.UseVisualStyleBackColor = True
        '
        'chkPlayViewParam
        '
        Me.chkPlayViewParam.AutoSize = True
        Me.chkPlayViewParam.Checked = True
        Me.chkPlayViewParam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayViewParam.Location = New System.Drawing.Point(24, 57)
        Me.chkPlayViewParam.Name = "chkPlayViewParam"
        Me.chkPlayViewParam.Size = New System.Drawing.Size(141, 22)
        Me.chkPlayViewParam.TabIndex = 2
        Me.chkPlayViewParam.Text = "parameter matrix"
        Me.chkPlayViewParam.UseVisualStyleBackColor = True
        '
        'chkPlayViewRevByRev
        '
        Me.chkPlayViewRevByRev.AutoSize = True
        Me.chkPlayViewRevByRev.Checked = True
        Me.chkPlayViewRevByRev.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayViewRevByRev.Location = New System.Drawing.Point(189, 29)
        Me.chkPlayViewRevByRev.Name = "chkPlayViewRevByRev"
        Me.chkPlayViewRevByRev.Size = New System.Drawing.Size(132, 22)
        Me.chkPlayViewRevByRev.TabIndex = 1
        Me.chkPlayViewRevByRev.Text = "revision notation"
        Me.chkPlayViewRevByRev.UseVisualStyleBackColor = True
        '
        'chkPlayViewEventByEvent
        '
        Me.chkPlayViewEventByEvent.AutoSize = True
        Me.chkPlayViewEventByEvent.Checked = True
        Me.chkPlayViewEventByEvent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayViewEventByEvent.Location = New System.Drawing.Point(24, 29)
        Me.chkPlayViewEventByEvent.Name = "chkPlayViewEventByEvent"
        Me.chkPlayViewEventByEvent.Size = New System.Drawing.Size(123, 22)
        Me.chkPlayViewEventByEvent.TabIndex = 0
        Me.chkPlayViewEventByEvent.Text = "formatted text"
        Me.chkPlayViewEventByEvent.UseVisualStyleBackColor = True
        '
        'grpPlayChooseLog
        '
        Me.grpPlayChooseLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPlayChooseLog.Controls.Add(Me.grpPlayLogRevAnalysis)
        Me.grpPlayChooseLog.Controls.Add(Me.lblEndNotationPath)
        Me.grpPlayChooseLog.Controls.Add(Me.lblPlayChangeEventPath)
        Me.grpPlayChooseLog.Controls.Add(Me.txtPlayEndNotationPath)
        Me.grpPlayChooseLog.Controls.Add(Me.txtPlayChangeEventPath)
        Me.grpPlayChooseLog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.grpPlayChooseLog.Location = New System.Drawing.Point(384, 150)
        Me.grpPlayChooseLog.Name = "grpPlayChooseLog"
        Me.grpPlayChooseLog.Size = New System.Drawing.Size(344, 282)
        Me.grpPlayChooseLog.TabIndex = 30
        Me.grpPlayChooseLog.TabStop = False
        Me.grpPlayChooseLog.Text = "log"
        '
        'grpPlayLogRevAnalysis
        '
        Me.grpPlayLogRevAnalysis.Controls.Add(Me.lblPlayRevAnalysisPath)
        Me.grpPlayLogRevAnalysis.Controls.Add(Me.btnPlayRevisionAnalysisPath)
        Me.grpPlayLogRevAnalysis.Controls.Add(Me.txtPlayCustomRevAnalysisPath)
        Me.grpPlayLogRevAnalysis.Controls.Add(Me.radPlayCustomRevAnalysis)
        Me.grpPlayLogRevAnalysis.Controls.Add(Me.radPlayOrigRevAnalysis)
        Me.grpPlayLogRevAnalysis.Controls.Add(Me.txtPlayOrigRevAnalysisPath)
        Me.grpPlayLogRevAnalysis.Location = New System.Drawing.Point(6, 96)
        Me.grpPlayLogRevAnalysis.Name = "grpPlayLogRevAnalysis"
        Me.grpPlayLogRevAnalysis.Size = New System.Drawing.Size(330, 173)
        Me.grpPlayLogRevAnalysis.TabIndex = 11
        Me.grpPlayLogRevAnalysis.TabStop = False
        '
        'lblPlayRevAnalysisPath
        '
        Me.lblPlayRevAnalysisPath.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayRevAnalysisPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblPlayRevAnalysisPath.Location = New System.Drawing.Point(7, 17)
        Me.lblPlayRevAnalysisPath.Name = "lblPlayRevAnalysisPath"
        Me.lblPlayRevAnalysisPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlayRevAnalysisPath.Size = New System.Drawing.Size(125, 23)
        Me.lblPlayRevAnalysisPath.TabIndex = 13
        Me.lblPlayRevAnalysisPath.Text = "revision analysis"
        Me.lblPlayRevAnalysisPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPlayRevisionAnalysisPath
        '
        Me.btnPlayRevisionAnalysisPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.btnPlayRevisionAnalysisPath.Enabled = False
        Me.btnPlayRevisionAnalysisPath.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayRevisionAnalysisPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPlayRevisionAnalysisPath.Location = New System.Drawing.Point(226, 122)
        Me.btnPlayRevisionAnalysisPath.Name = "btnPlayRevisionAnalysisPath"
        Me.btnPlayRevisionAnalysisPath.Size = New System.Drawing.Size(96, 24)
        Me.btnPlayRevisionAnalysisPath.TabIndex = 12
        Me.btnPlayRevisionAnalysisPath.Text = "&Browse"
        Me.ttpMain.SetToolTip(Me.btnPlayRevisionAnalysisPath, "Click here to browse for the IDF-file to replay")
        Me.btnPlayRevisionAnalysisPath.UseVisualStyleBackColor = False
        '
        'txtPlayCustomRevAnalysisPath
        '
        Me.txtPlayCustomRevAnalysisPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.txtPlayCustomRevAnalysisPath.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlayCustomRevAnalysisPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.txtPlayCustomRevAnalysisPath.Location = New System.Drawing.Point(138, 93)
        Me.txtPlayCustomRevAnalysisPath.Name = "txtPlayCustomRevAnalysisPath"
        Me.txtPlayCustomRevAnalysisPath.ReadOnly = True
        Me.txtPlayCustomRevAnalysisPath.Size = New System.Drawing.Size(184, 23)
        Me.txtPlayCustomRevAnalysisPath.TabIndex = 11
        Me.ttpMain.SetToolTip(Me.txtPlayCustomRevAnalysisPath, "Path of IDF-file to repay")
        '
        'radPlayCustomRevAnalysis
        '
        Me.radPlayCustomRevAnalysis.Checked = True
        Me.radPlayCustomRevAnalysis.Enabled = False
        Me.radPlayCustomRevAnalysis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPlayCustomRevAnalysis.Location = New System.Drawing.Point(10, 92)
        Me.radPlayCustomRevAnalysis.Name = "radPlayCustomRevAnalysis"
        Me.radPlayCustomRevAnalysis.Size = New System.Drawing.Size(112, 24)
        Me.radPlayCustomRevAnalysis.TabIndex = 10
        Me.radPlayCustomRevAnalysis.TabStop = True
        Me.radPlayCustomRevAnalysis.Text = "custom log"
        Me.ttpMain.SetToolTip(Me.radPlayCustomRevAnalysis, "Play at normal speed")
        '
        'radPlayOrigRevAnalysis
        '
        Me.radPlayOrigRevAnalysis.Checked = True
        Me.radPlayOrigRevAnalysis.Enabled = False
        Me.radPlayOrigRevAnalysis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPlayOrigRevAnalysis.Location = New System.Drawing.Point(10, 57)
        Me.radPlayOrigRevAnalysis.Name = "radPlayOrigRevAnalysis"
        Me.radPlayOrigRevAnalysis.Size = New System.Drawing.Size(112, 24)
        Me.radPlayOrigRevAnalysis.TabIndex = 9
        Me.radPlayOrigRevAnalysis.TabStop = True
        Me.radPlayOrigRevAnalysis.Text = "orig. log"
        Me.ttpMain.SetToolTip(Me.radPlayOrigRevAnalysis, "Play at normal speed")
        '
        'txtPlayOrigRevAnalysisPath
        '
        Me.txtPlayOrigRevAnalysisPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.txtPlayOrigRevAnalysisPath.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlayOrigRevAnalysisPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.txtPlayOrigRevAnalysisPath.Location = New System.Drawing.Point(138, 57)
        Me.txtPlayOrigRevAnalysisPath.Name = "txtPlayOrigRevAnalysisPath"
        Me.txtPlayOrigRevAnalysisPath.ReadOnly = True
        Me.txtPlayOrigRevAnalysisPath.Size = New System.Drawing.Size(184, 23)
        Me.txtPlayOrigRevAnalysisPath.TabIndex = 8
        Me.ttpMain.SetToolTip(Me.txtPlayOrigRevAnalysisPath, "Path of IDF-file to repay")
        '
        'lblEndNotationPath
        '
        Me.lblEndNotationPath.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndNotationPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblEndNotationPath.Location = New System.Drawing.Point(13, 65)
        Me.lblEndNotationPath.Name = "lblEndNotationPath"
        Me.lblEndNotationPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndNotationPath.Size = New System.Drawing.Size(125, 23)
        Me.lblEndNotationPath.TabIndex = 10
        Me.lblEndNotationPath.Text = "end notation"
        Me.lblEndNotationPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlayChangeEventPath
        '
        Me.lblPlayChangeEventPath.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayChangeEventPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblPlayChangeEventPath.Location = New System.Drawing.Point(13, 25)
        Me.lblPlayChangeEventPath.Name = "lblPlayChangeEventPath"
        Me.lblPlayChangeEventPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlayChangeEventPath.Size = New System.Drawing.Size(125, 23)
        Me.lblPlayChangeEventPath.TabIndex = 9
        Me.lblPlayChangeEventPath.Text = "change log"
        Me.lblPlayChangeEventPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPlayEndNotationPath
        '
        Me.txtPlayEndNotationPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.txtPlayEndNotationPath.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlayEndNotationPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.txtPlayEndNotationPath.Location = New System.Drawing.Point(144, 65)
        Me.txtPlayEndNotationPath.Name = "txtPlayEndNotationPath"
        Me.txtPlayEndNotationPath.ReadOnly = True
        Me.txtPlayEndNotationPath.Size = New System.Drawing.Size(184, 23)
        Me.txtPlayEndNotationPath.TabIndex = 7
        Me.ttpMain.SetToolTip(Me.txtPlayEndNotationPath, "Path of IDF-file to repay")
        '
        'txtPlayChangeEventPath
        '
        Me.txtPlayChangeEventPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.txtPlayChangeEventPath.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlayChangeEventPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.txtPlayChangeEventPath.Location = New System.Drawing.Point(144, 25)
        Me.txtPlayChangeEventPath.Name = "txtPlayChangeEventPath"
        Me.txtPlayChangeEventPath.ReadOnly = True
        Me.txtPlayChangeEventPath.Size = New System.Drawing.Size(184, 23)
        Me.txtPlayChangeEventPath.TabIndex = 6
        Me.ttpMain.SetToolTip(Me.txtPlayChangeEventPath, "Path of IDF-file to repay")
        '
        'grpPlayPlay
        '
        Me.grpPlayPlay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPlayPlay.Controls.Add(Me.lblPlaySeconds)
        Me.grpPlayPlay.Controls.Add(Me.cmbPlayPauses)
        Me.grpPlayPlay.Controls.Add(Me.cmbPlayPercentage)
        Me.grpPlayPlay.Controls.Add(Me.radPlayPauses)
        Me.grpPlayPlay.Controls.Add(Me.radPlayPercentage)
        Me.grpPlayPlay.Controls.Add(Me.radPlayNormal)
        Me.grpPlayPlay.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPlayPlay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.grpPlayPlay.Location = New System.Drawing.Point(384, 16)
        Me.grpPlayPlay.Name = "grpPlayPlay"
        Me.grpPlayPlay.Size = New System.Drawing.Size(344, 128)
        Me.grpPlayPlay.TabIndex = 10
        Me.grpPlayPlay.TabStop = False
        Me.grpPlayPlay.Text = "play"
        '
        'lblPlaySeconds
        '
        Me.lblPlaySeconds.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaySeconds.Location = New System.Drawing.Point(280, 96)
        Me.lblPlaySeconds.Name = "lblPlaySeconds"
        Me.lblPlaySeconds.Size = New System.Drawing.Size(56, 24)
        Me.lblPlaySeconds.TabIndex = 5
        Me.lblPlaySeconds.Text = "seconds"
        Me.lblPlaySeconds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPlayPauses
        '
        Me.cmbPlayPauses.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlayPauses.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.cmbPlayPauses.Items.AddRange(New Object() {"100", "300", "450", "500", "600", "750", "800", "900", "1000", "1500", "2000", "3000", "4000", "5000"})
        Me.cmbPlayPauses.Location = New System.Drawing.Point(232, 96)
        Me.cmbPlayPauses.MaxDropDownItems = 10
        Me.cmbPlayPauses.Name = "cmbPlayPauses"
        Me.cmbPlayPauses.Size = New System.Drawing.Size(48, 21)
        Me.cmbPlayPauses.TabIndex = 4
        Me.ttpMain.SetToolTip(Me.cmbPlayPauses, "Change seconds")
        '
        'cmbPlayPercentage
        '
        Me.cmbPlayPercentage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlayPercentage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.cmbPlayPercentage.Items.AddRange(New Object() {"80", "90", "100", "110", "120", "150", "200", "250", "300", "350", "400", "450", "500"})
        Me.cmbPlayPercentage.Location = New System.Drawing.Point(200, 64)
        Me.cmbPlayPercentage.Name = "cmbPlayPercentage"
        Me.cmbPlayPercentage.Size = New System.Drawing.Size(56, 21)
        Me.cmbPlayPercentage.TabIndex = 3
        Me.ttpMain.SetToolTip(Me.cmbPlayPercentage, "Change percentage")
        '
        'radPlayPauses
        '
        Me.radPlayPauses.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPlayPauses.Location = New System.Drawing.Point(16, 96)
        Me.radPlayPauses.Name = "radPlayPauses"
        Me.radPlayPauses.Size = New System.Drawing.Size(224, 24)
        Me.radPlayPauses.TabIndex = 2
        Me.radPlayPauses.Text = "pauses as fixed values reduced to"
        Me.ttpMain.SetToolTip(Me.radPlayPauses, "Replace pauses with fixed values reduced to X seconds")
        '
        'radPlayPercentage
        '
        Me.radPlayPercentage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPlayPercentage.Location = New System.Drawing.Point(16, 64)
        Me.radPlayPercentage.Name = "radPlayPercentage"
        Me.radPlayPercentage.Size = New System.Drawing.Size(200, 24)
        Me.radPlayPercentage.TabIndex = 1
        Me.radPlayPercentage.Text = "percentage of normal speed:"
        Me.ttpMain.SetToolTip(Me.radPlayPercentage, "Play at X percentage of normal speed")
        '
        'radPlayNormal
        '
        Me.radPlayNormal.Checked = True
        Me.radPlayNormal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPlayNormal.Location = New System.Drawing.Point(16, 32)
        Me.radPlayNormal.Name = "radPlayNormal"
        Me.radPlayNormal.Size = New System.Drawing.Size(120, 24)
        Me.radPlayNormal.TabIndex = 0
        Me.radPlayNormal.TabStop = True
        Me.radPlayNormal.Text = "normal speed"
        Me.ttpMain.SetToolTip(Me.radPlayNormal, "Play at normal speed")
        '
        'btnPlayReset
        '
        Me.btnPlayReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlayReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.btnPlayReset.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPlayReset.Location = New System.Drawing.Point(632, 438)
        Me.btnPlayReset.Name = "btnPlayReset"
        Me.btnPlayReset.Size = New System.Drawing.Size(96, 24)
        Me.btnPlayReset.TabIndex = 29
        Me.btnPlayReset.Text = "Rese&t"
        Me.ttpMain.SetToolTip(Me.btnPlayReset, "Click here to reset all value-fields")
        Me.btnPlayReset.UseVisualStyleBackColor = False
        '
        'btnPlayPlay
        '
        Me.btnPlayPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlayPlay.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.btnPlayPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPlayPlay.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayPlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPlayPlay.Location = New System.Drawing.Point(528, 438)
        Me.btnPlayPlay.Name = "btnPlayPlay"
        Me.btnPlayPlay.Size = New System.Drawing.Size(96, 24)
        Me.btnPlayPlay.TabIndex = 28
        Me.btnPlayPlay.Text = "&Play"
        Me.btnPlayPlay.UseVisualStyleBackColor = False
        '
        'btnPlayHelp
        '
        Me.btnPlayHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPlayHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.btnPlayHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPlayHelp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPlayHelp.Location = New System.Drawing.Point(16, 438)
        Me.btnPlayHelp.Name = "btnPlayHelp"
        Me.btnPlayHelp.Size = New System.Drawing.Size(96, 24)
        Me.btnPlayHelp.TabIndex = 8
        Me.btnPlayHelp.Text = "&Help"
        Me.ttpMain.SetToolTip(Me.btnPlayHelp, "Click here for help and information about this tab")
        Me.btnPlayHelp.UseVisualStyleBackColor = False
        '
        'grpPlayDataInfo
        '
        Me.grpPlayDataInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpPlayDataInfo.Controls.Add(Me.grpPlayPartProfile)
        Me.grpPlayDataInfo.Controls.Add(Me.btnPlayBrowse)
        Me.grpPlayDataInfo.Controls.Add(Me.lblPlayOpenFile)
        Me.grpPlayDataInfo.Controls.Add(Me.txtPlayOpenPath)
        Me.grpPlayDataInfo.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPlayDataInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.grpPlayDataInfo.Location = New System.Drawing.Point(16, 16)
        Me.grpPlayDataInfo.Name = "grpPlayDataInfo"
        Me.grpPlayDataInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpPlayDataInfo.Size = New System.Drawing.Size(344, 323)
        Me.grpPlayDataInfo.TabIndex = 2
        Me.grpPlayDataInfo.TabStop = False
        Me.grpPlayDataInfo.Text = "data"
        '
        'grpPlayPartProfile
        '
        Me.grpPlayPartProfile.BackColor = System.Drawing.Color.White
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayPartData)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayExperData)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayGroupData)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlaySessionData)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlaySexData)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayAgeData)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayPart)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayExper)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayGroup)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlaySession)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlaySex)
        Me.grpPlayPartProfile.Controls.Add(Me.lblPlayAge)
        Me.grpPlayPartProfile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPlayPartProfile.Location = New System.Drawing.Point(24, 135)
        Me.grpPlayPartProfile.Name = "grpPlayPartProfile"
        Me.grpPlayPartProfile.Size = New System.Drawing.Size(296, 176)
        Me.grpPlayPartProfile.TabIndex = 7
        Me.grpPlayPartProfile.TabStop = False
        Me.grpPlayPartProfile.Text = "participant's profile"
        Me.ttpMain.SetToolTip(Me.grpPlayPartProfile, "Information on the participant who completed the writingsession")
        '
        'lblPlayPartData
        '
        Me.lblPlayPartData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayPartData.Location = New System.Drawing.Point(144, 24)
        Me.lblPlayPartData.Name = "lblPlayPartData"
        Me.lblPlayPartData.Size = New System.Drawing.Size(136, 16)
        Me.lblPlayPartData.TabIndex = 11
        Me.lblPlayPartData.Tag = "2"
        '
        'lblPlayExperData
        '
        Me.lblPlayExperData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayExperData.Location = New System.Drawing.Point(144, 144)
        Me.lblPlayExperData.Name = "lblPlayExperData"
        Me.lblPlayExperData.Size = New System.Drawing.Size(136, 16)
        Me.lblPlayExperData.TabIndex = 10
        Me.lblPlayExperData.Tag = "2"
        '
        'lblPlayGroupData
        '
        Me.lblPlayGroupData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayGroupData.Location = New System.Drawing.Point(144, 120)
        Me.lblPlayGroupData.Name = "lblPlayGroupData"
        Me.lblPlayGroupData.Size = New System.Drawing.Size(136, 16)
        Me.lblPlayGroupData.TabIndex = 9
        Me.lblPlayGroupData.Tag = "2"
        '
        'lblPlaySessionData
        '
        Me.lblPlaySessionData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaySessionData.Location = New System.Drawing.Point(144, 96)
        Me.lblPlaySessionData.Name = "lblPlaySessionData"
        Me.lblPlaySessionData.Size = New System.Drawing.Size(136, 16)
        Me.lblPlaySessionData.TabIndex = 8
        Me.lblPlaySessionData.Tag = "2"
        '
        'lblPlaySexData
        '
        Me.lblPlaySexData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaySexData.Location = New System.Drawing.Point(144, 72)
        Me.lblPlaySexData.Name = "lblPlaySexData"
        Me.lblPlaySexData.Size = New System.Drawing.Size(136, 16)
        Me.lblPlaySexData.TabIndex = 7
        Me.lblPlaySexData.Tag = "2"
        '
        'lblPlayAgeData
        '
        Me.lblPlayAgeData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayAgeData.Location = New System.Drawing.Point(144, 48)
        Me.lblPlayAgeData.Name = "lblPlayAgeData"
        Me.lblPlayAgeData.Size = New System.Drawing.Size(136, 16)
        Me.lblPlayAgeData.TabIndex = 6
        Me.lblPlayAgeData.Tag = "2"
        '
        'lblPlayPart
        '
        Me.lblPlayPart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayPart.Location = New System.Drawing.Point(16, 24)
        Me.lblPlayPart.Name = "lblPlayPart"
        Me.lblPlayPart.Size = New System.Drawing.Size(100, 16)
        Me.lblPlayPart.TabIndex = 5
        Me.lblPlayPart.Tag = "1"
        Me.lblPlayPart.Text = "participant"
        '
        'lblPlayExper
        '
        Me.lblPlayExper.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayExper.Location = New System.Drawing.Point(16, 144)
        Me.lblPlayExper.Name = "lblPlayExper"
        Me.lblPlayExper.Size = New System.Drawing.Size(100, 16)
        Me.lblPlayExper.TabIndex = 4
        Me.lblPlayExper.Tag = "1"
        Me.lblPlayExper.Text = "experience"
        '
        'lblPlayGroup
        '
        Me.lblPlayGroup.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayGroup.Location = New System.Drawing.Point(16, 120)
        Me.lblPlayGroup.Name = "lblPlayGroup"
        Me.lblPlayGroup.Size = New System.Drawing.Size(100, 16)
        Me.lblPlayGroup.TabIndex = 3
        Me.lblPlayGroup.Tag = "1"
        Me.lblPlayGroup.Text = "group"
        '
        'lblPlaySession
        '
        Me.lblPlaySession.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaySession.Location = New System.Drawing.Point(16, 96)
        Me.lblPlaySession.Name = "lblPlaySession"
        Me.lblPlaySession.Size = New System.Drawing.Size(100, 16)
        Me.lblPlaySession.TabIndex = 2
        Me.lblPlaySession.Tag = "1"
        Me.lblPlaySession.Text = "session"
        '
        'lblPlaySex
        '
        Me.lblPlaySex.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaySex.Location = New System.Drawing.Point(16, 72)
        Me.lblPlaySex.Name = "lblPlaySex"
        Me.lblPlaySex.Size = New System.Drawing.Size(100, 16)
        Me.lblPlaySex.TabIndex = 1
        Me.lblPlaySex.Tag = "1"
        Me.lblPlaySex.Text = "sex"
        '
        'lblPlayAge
        '
        Me.lblPlayAge.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayAge.Location = New System.Drawing.Point(16, 48)
        Me.lblPlayAge.Name = "lblPlayAge"
        Me.lblPlayAge.Size = New System.Drawing.Size(104, 16)
        Me.lblPlayAge.TabIndex = 0
        Me.lblPlayAge.Tag = "1"
        Me.lblPlayAge.Text = "age"
        '
        'btnPlayBrowse
        '
        Me.btnPlayBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.btnPlayBrowse.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPlayBrowse.Location = New System.Drawing.Point(224, 104)
        Me.btnPlayBrowse.Name = "btnPlayBrowse"
        Me.btnPlayBrowse.Size = New System.Drawing.Size(96, 24)
        Me.btnPlayBrowse.TabIndex = 6
        Me.btnPlayBrowse.Text = "&Browse"
        Me.ttpMain.SetToolTip(Me.btnPlayBrowse, "Click here to browse for the IDF-file to replay")
        Me.btnPlayBrowse.UseVisualStyleBackColor = False
        '
        'lblPlayOpenFile
        '
        Me.lblPlayOpenFile.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayOpenFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblPlayOpenFile.Location = New System.Drawing.Point(24, 40)
        Me.lblPlayOpenFile.Name = "lblPlayOpenFile"
        Me.lblPlayOpenFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlayOpenFile.Size = New System.Drawing.Size(136, 16)
        Me.lblPlayOpenFile.TabIndex = 3
        Me.lblPlayOpenFile.Text = "open file"
        Me.lblPlayOpenFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPlayOpenPath
        '
        Me.txtPlayOpenPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.txtPlayOpenPath.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlayOpenPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.txtPlayOpenPath.Location = New System.Drawing.Point(40, 72)
        Me.txtPlayOpenPath.Name = "txtPlayOpenPath"
        Me.txtPlayOpenPath.ReadOnly = True
        Me.txtPlayOpenPath.Size = New System.Drawing.Size(280, 23)
        Me.txtPlayOpenPath.TabIndex = 5
        Me.ttpMain.SetToolTip(Me.txtPlayOpenPath, "Path of IDF-file to repay")
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'lblLineMask
        '
        Me.lblLineMask.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.lblLineMask.Location = New System.Drawing.Point(20, 67)
        Me.lblLineMask.Name = "lblLineMask"
        Me.lblLineMask.Size = New System.Drawing.Size(88, 8)
        Me.lblLineMask.TabIndex = 6
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xml"
        Me.SaveFileDialog1.Filter = "xml file (*.xml)|*.xml"
        Me.SaveFileDialog1.Title = """Select the location for your presets file"""
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "xml"
        Me.OpenFileDialog1.Filter = "xml file (*.xml)|*.xml"
        '
        'tbcMain
        '
        Me.tbcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcMain.Controls.Add(Me.tbpPlay)
        Me.tbcMain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcMain.ForeColor = System.Drawing.Color.White
        Me.tbcMain.HotTrack = True
        Me.tbcMain.ImageList = Me.imgMain
        Me.tbcMain.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tbcMain.ItemSize = New System.Drawing.Size(90, 40)
        Me.tbcMain.Location = New System.Drawing.Point(16, 32)
        Me.tbcMain.Name = "tbcMain"
        Me.tbcMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbcMain.SelectedIndex = 0
        Me.tbcMain.Size = New System.Drawing.Size(760, 520)
        Me.tbcMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcMain.TabIndex = 4
        Me.ttpMain.SetToolTip(Me.tbcMain, "tabs")
        '
        'ReplayTab
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(790, 572)
        Me.Controls.Add(Me.lblLineMask)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.tbcMain)
        Me.DoubleBuffered = True
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.Menu = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(798, 599)
        Me.Name = "ReplayTab"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inputlog"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIntro.ResumeLayout(False)
        CType(Me.picIntro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPlay.ResumeLayout(False)
        Me.grpPlayView.ResumeLayout(False)
        Me.grpPlayView.PerformLayout()
        Me.grpPlayChooseLog.ResumeLayout(False)
        Me.grpPlayChooseLog.PerformLayout()
        Me.grpPlayLogRevAnalysis.ResumeLayout(False)
        Me.grpPlayLogRevAnalysis.PerformLayout()
        Me.grpPlayPlay.ResumeLayout(False)
        Me.grpPlayDataInfo.ResumeLayout(False)
        Me.grpPlayDataInfo.PerformLayout()
        Me.grpPlayPartProfile.ResumeLayout(False)
        Me.tbcMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpPlayPartProfile As System.Windows.Forms.GroupBox
    Friend WithEvents lblPlayPartData As System.Windows.Forms.Label
    Friend WithEvents lblPlayExperData As System.Windows.Forms.Label
    Friend WithEvents lblPlayGroupData As System.Windows.Forms.Label
    Friend WithEvents lblPlaySessionData As System.Windows.Forms.Label
    Friend WithEvents lblPlaySexData As System.Windows.Forms.Label
    Friend WithEvents lblPlayAgeData As System.Windows.Forms.Label
    Friend WithEvents lblPlayPart As System.Windows.Forms.Label
    Friend WithEvents lblPlayExper As System.Windows.Forms.Label
    Friend WithEvents lblPlayGroup As System.Windows.Forms.Label
    Friend WithEvents lblPlaySession As System.Windows.Forms.Label
    Friend WithEvents lblPlaySex As System.Windows.Forms.Label
    Friend WithEvents lblPlayAge As System.Windows.Forms.Label
    Friend WithEvents grpPlayChooseLog As System.Windows.Forms.GroupBox
    Friend WithEvents txtPlayChangeEventPath As System.Windows.Forms.TextBox
    Friend WithEvents lblEndNotationPath As System.Windows.Forms.Label
    Friend WithEvents lblPlayChangeEventPath As System.Windows.Forms.Label
    Friend WithEvents txtPlayOrigRevAnalysisPath As System.Windows.Forms.TextBox
    Friend WithEvents txtPlayEndNotationPath As System.Windows.Forms.TextBox
    Friend WithEvents grpPlayLogRevAnalysis As System.Windows.Forms.GroupBox
    Friend WithEvents btnPlayRevisionAnalysisPath As System.Windows.Forms.Button
    Friend WithEvents txtPlayCustomRevAnalysisPath As System.Windows.Forms.TextBox
    Friend WithEvents radPlayCustomRevAnalysis As System.Windows.Forms.RadioButton
    Friend WithEvents radPlayOrigRevAnalysis As System.Windows.Forms.RadioButton
    Friend WithEvents lblPlayRevAnalysisPath As System.Windows.Forms.Label
    Friend WithEvents grpPlayView As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlayViewGraph As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlayViewParam As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlayViewRevByRev As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlayViewEventByEvent As System.Windows.Forms.CheckBox
End Class
