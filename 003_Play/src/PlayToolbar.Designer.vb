<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayToolbar
    Inherits BorderlessSizeableForm

    'Vorm overschrijft de dispose-methode om de componentlijst op te schonen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vereist door de Windows Vorm Designer
    Private components As System.ComponentModel.IContainer

    'Opmerking: de volgende procedure is vereist voor de Windows Vorm Designer
    'Het kan worden aangepast met behulp van de Windows Vorm Designer.  
    'Gebruik de code-editor niet om het te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlayToolbar))
        Me.lstPercentages = New System.Windows.Forms.ListBox
        Me.radPlayPauseFixed = New System.Windows.Forms.RadioButton
        Me.tsbFullText = New System.Windows.Forms.ToolStripLabel
        Me.lstFixedPauseSizes = New System.Windows.Forms.ListBox
        Me.lblCurrRevNr = New System.Windows.Forms.Label
        Me.grpPlaySpeed = New System.Windows.Forms.GroupBox
        Me.radPlayPauseOriginal = New System.Windows.Forms.RadioButton
        Me.lblPlayPercent = New System.Windows.Forms.Label
        Me.lblPlayMilliseconds = New System.Windows.Forms.Label
        Me.radPlayPausePct = New System.Windows.Forms.RadioButton
        Me.radPlayPauseNormal = New System.Windows.Forms.RadioButton
        Me.cmbCurrRevNr = New System.Windows.Forms.ComboBox
        Me.tlbPlayControls = New System.Windows.Forms.ToolStrip
        Me.tsbReset = New System.Windows.Forms.ToolStripLabel
        Me.tsbPrevRev = New System.Windows.Forms.ToolStripLabel
        Me.tsbRewByRev = New System.Windows.Forms.ToolStripLabel
        Me.tsbRewind = New System.Windows.Forms.ToolStripLabel
        Me.tsbPause = New System.Windows.Forms.ToolStripLabel
        Me.tsbPlay = New System.Windows.Forms.ToolStripLabel
        Me.tsbPlayByRev = New System.Windows.Forms.ToolStripLabel
        Me.tsbNextRev = New System.Windows.Forms.ToolStripLabel
        Me.tlbPlayMode = New System.Windows.Forms.ToolStrip
        Me.tsbToggleView = New System.Windows.Forms.ToolStripLabel
        Me.tsbTogglePlayStyle = New System.Windows.Forms.ToolStripLabel
        Me.grpPlayRevisions = New System.Windows.Forms.GroupBox
        Me.lblClose = New System.Windows.Forms.Label
        Me.grpPlaySpeed.SuspendLayout()
        Me.tlbPlayControls.SuspendLayout()
        Me.tlbPlayMode.SuspendLayout()
        Me.grpPlayRevisions.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstPercentages
        '
        Me.lstPercentages.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.lstPercentages.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lstPercentages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lstPercentages.FormattingEnabled = True
        Me.lstPercentages.ItemHeight = 16
        Me.lstPercentages.Items.AddRange(New Object() {"80", "90", "100", "110", "120", "150", "200", "250", "300", "350", "400", "450", "500"})
        Me.lstPercentages.Location = New System.Drawing.Point(208, 103)
        Me.lstPercentages.Name = "lstPercentages"
        Me.lstPercentages.Size = New System.Drawing.Size(51, 20)
        Me.lstPercentages.TabIndex = 3
        '
        'radPlayPauseFixed
        '
        Me.radPlayPauseFixed.AutoSize = True
        Me.radPlayPauseFixed.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.radPlayPauseFixed.Location = New System.Drawing.Point(6, 51)
        Me.radPlayPauseFixed.Name = "radPlayPauseFixed"
        Me.radPlayPauseFixed.Size = New System.Drawing.Size(205, 20)
        Me.radPlayPauseFixed.TabIndex = 2
        Me.radPlayPauseFixed.TabStop = True
        Me.radPlayPauseFixed.Text = "fixed speed: pauses reduced to"
        Me.radPlayPauseFixed.UseVisualStyleBackColor = True
        '
        'tsbFullText
        '
        Me.tsbFullText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFullText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbFullText.Image = CType(resources.GetObject("tsbFullText.Image"), System.Drawing.Image)
        Me.tsbFullText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFullText.Name = "tsbFullText"
        Me.tsbFullText.Size = New System.Drawing.Size(33, 33)
        Me.tsbFullText.Text = ">|"
        Me.tsbFullText.ToolTipText = "Full Text"
        '
        'lstFixedPauseSizes
        '
        Me.lstFixedPauseSizes.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.lstFixedPauseSizes.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lstFixedPauseSizes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lstFixedPauseSizes.FormattingEnabled = True
        Me.lstFixedPauseSizes.ItemHeight = 16
        Me.lstFixedPauseSizes.Items.AddRange(New Object() {"100", "300", "450", "500", "600", "750", "800", "900", "1000", "1500", "2000", "3000", "4000", "5000"})
        Me.lstFixedPauseSizes.Location = New System.Drawing.Point(208, 51)
        Me.lstFixedPauseSizes.Name = "lstFixedPauseSizes"
        Me.lstFixedPauseSizes.Size = New System.Drawing.Size(51, 20)
        Me.lstFixedPauseSizes.TabIndex = 4
        '
        'lblCurrRevNr
        '
        Me.lblCurrRevNr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurrRevNr.AutoSize = True
        Me.lblCurrRevNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblCurrRevNr.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblCurrRevNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblCurrRevNr.Location = New System.Drawing.Point(23, 22)
        Me.lblCurrRevNr.Name = "lblCurrRevNr"
        Me.lblCurrRevNr.Size = New System.Drawing.Size(105, 16)
        Me.lblCurrRevNr.TabIndex = 7
        Me.lblCurrRevNr.Text = "number revision:"
        '
        'grpPlaySpeed
        '
        Me.grpPlaySpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPlaySpeed.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grpPlaySpeed.Controls.Add(Me.radPlayPauseOriginal)
        Me.grpPlaySpeed.Controls.Add(Me.lblPlayPercent)
        Me.grpPlaySpeed.Controls.Add(Me.lblPlayMilliseconds)
        Me.grpPlaySpeed.Controls.Add(Me.lstFixedPauseSizes)
        Me.grpPlaySpeed.Controls.Add(Me.lstPercentages)
        Me.grpPlaySpeed.Controls.Add(Me.radPlayPauseFixed)
        Me.grpPlaySpeed.Controls.Add(Me.radPlayPausePct)
        Me.grpPlaySpeed.Controls.Add(Me.radPlayPauseNormal)
        Me.grpPlaySpeed.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.grpPlaySpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.grpPlaySpeed.Location = New System.Drawing.Point(12, 57)
        Me.grpPlaySpeed.Name = "grpPlaySpeed"
        Me.grpPlaySpeed.Size = New System.Drawing.Size(385, 139)
        Me.grpPlaySpeed.TabIndex = 5
        Me.grpPlaySpeed.TabStop = False
        Me.grpPlaySpeed.Text = "play speed"
        '
        'radPlayPauseOriginal
        '
        Me.radPlayPauseOriginal.AutoSize = True
        Me.radPlayPauseOriginal.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.radPlayPauseOriginal.Location = New System.Drawing.Point(6, 77)
        Me.radPlayPauseOriginal.Name = "radPlayPauseOriginal"
        Me.radPlayPauseOriginal.Size = New System.Drawing.Size(106, 20)
        Me.radPlayPauseOriginal.TabIndex = 25
        Me.radPlayPauseOriginal.TabStop = True
        Me.radPlayPauseOriginal.Text = "original speed"
        Me.radPlayPauseOriginal.UseVisualStyleBackColor = True
        '
        'lblPlayPercent
        '
        Me.lblPlayPercent.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayPercent.Location = New System.Drawing.Point(257, 100)
        Me.lblPlayPercent.Name = "lblPlayPercent"
        Me.lblPlayPercent.Size = New System.Drawing.Size(25, 24)
        Me.lblPlayPercent.TabIndex = 24
        Me.lblPlayPercent.Text = "%"
        Me.lblPlayPercent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlayMilliseconds
        '
        Me.lblPlayMilliseconds.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayMilliseconds.Location = New System.Drawing.Point(257, 49)
        Me.lblPlayMilliseconds.Name = "lblPlayMilliseconds"
        Me.lblPlayMilliseconds.Size = New System.Drawing.Size(25, 24)
        Me.lblPlayMilliseconds.TabIndex = 23
        Me.lblPlayMilliseconds.Text = "ms"
        Me.lblPlayMilliseconds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radPlayPausePct
        '
        Me.radPlayPausePct.AutoSize = True
        Me.radPlayPausePct.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.radPlayPausePct.Location = New System.Drawing.Point(6, 103)
        Me.radPlayPausePct.Name = "radPlayPausePct"
        Me.radPlayPausePct.Size = New System.Drawing.Size(194, 20)
        Me.radPlayPausePct.TabIndex = 1
        Me.radPlayPausePct.TabStop = True
        Me.radPlayPausePct.Text = "percentage of original speed:"
        Me.radPlayPausePct.UseVisualStyleBackColor = True
        '
        'radPlayPauseNormal
        '
        Me.radPlayPauseNormal.AutoSize = True
        Me.radPlayPauseNormal.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.radPlayPauseNormal.Location = New System.Drawing.Point(6, 25)
        Me.radPlayPauseNormal.Name = "radPlayPauseNormal"
        Me.radPlayPauseNormal.Size = New System.Drawing.Size(209, 20)
        Me.radPlayPauseNormal.TabIndex = 0
        Me.radPlayPauseNormal.TabStop = True
        Me.radPlayPauseNormal.Text = "default ( key transition 150 ms )"
        Me.radPlayPauseNormal.UseVisualStyleBackColor = True
        '
        'cmbCurrRevNr
        '
        Me.cmbCurrRevNr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCurrRevNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.cmbCurrRevNr.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.cmbCurrRevNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.cmbCurrRevNr.FormattingEnabled = True
        Me.cmbCurrRevNr.Location = New System.Drawing.Point(208, 19)
        Me.cmbCurrRevNr.Name = "cmbCurrRevNr"
        Me.cmbCurrRevNr.Size = New System.Drawing.Size(51, 24)
        Me.cmbCurrRevNr.TabIndex = 6
        '
        'tlbPlayControls
        '
        Me.tlbPlayControls.AutoSize = False
        Me.tlbPlayControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tlbPlayControls.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbPlayControls.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlbPlayControls.ImageScalingSize = New System.Drawing.Size(33, 33)
        Me.tlbPlayControls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbReset, Me.tsbPrevRev, Me.tsbRewByRev, Me.tsbRewind, Me.tsbPause, Me.tsbPlay, Me.tsbPlayByRev, Me.tsbNextRev, Me.tsbFullText})
        Me.tlbPlayControls.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tlbPlayControls.Location = New System.Drawing.Point(12, 18)
        Me.tlbPlayControls.Name = "tlbPlayControls"
        Me.tlbPlayControls.Size = New System.Drawing.Size(337, 36)
        Me.tlbPlayControls.TabIndex = 4
        Me.tlbPlayControls.Text = "ToolStrip1"
        '
        'tsbReset
        '
        Me.tsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbReset.Image = CType(resources.GetObject("tsbReset.Image"), System.Drawing.Image)
        Me.tsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReset.Name = "tsbReset"
        Me.tsbReset.Size = New System.Drawing.Size(33, 33)
        Me.tsbReset.Text = "|<"
        Me.tsbReset.ToolTipText = "Start Text"
        '
        'tsbPrevRev
        '
        Me.tsbPrevRev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevRev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbPrevRev.Image = CType(resources.GetObject("tsbPrevRev.Image"), System.Drawing.Image)
        Me.tsbPrevRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevRev.Name = "tsbPrevRev"
        Me.tsbPrevRev.Size = New System.Drawing.Size(33, 33)
        Me.tsbPrevRev.Text = "|<<"
        Me.tsbPrevRev.ToolTipText = "Previous Revision"
        Me.tsbPrevRev.Visible = False
        '
        'tsbRewByRev
        '
        Me.tsbRewByRev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRewByRev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbRewByRev.Image = CType(resources.GetObject("tsbRewByRev.Image"), System.Drawing.Image)
        Me.tsbRewByRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRewByRev.Name = "tsbRewByRev"
        Me.tsbRewByRev.Size = New System.Drawing.Size(33, 33)
        Me.tsbRewByRev.Text = "<<"
        Me.tsbRewByRev.ToolTipText = "Rewind By Revision"
        Me.tsbRewByRev.Visible = False
        '
        'tsbRewind
        '
        Me.tsbRewind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRewind.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbRewind.Image = CType(resources.GetObject("tsbRewind.Image"), System.Drawing.Image)
        Me.tsbRewind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRewind.Name = "tsbRewind"
        Me.tsbRewind.Size = New System.Drawing.Size(33, 33)
        Me.tsbRewind.Text = "<"
        Me.tsbRewind.ToolTipText = "Rewind"
        '
        'tsbPause
        '
        Me.tsbPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPause.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbPause.Image = CType(resources.GetObject("tsbPause.Image"), System.Drawing.Image)
        Me.tsbPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPause.Name = "tsbPause"
        Me.tsbPause.Size = New System.Drawing.Size(33, 33)
        Me.tsbPause.Text = "||"
        Me.tsbPause.ToolTipText = "Pause"
        '
        'tsbPlay
        '
        Me.tsbPlay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPlay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbPlay.Image = CType(resources.GetObject("tsbPlay.Image"), System.Drawing.Image)
        Me.tsbPlay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPlay.Name = "tsbPlay"
        Me.tsbPlay.Size = New System.Drawing.Size(33, 33)
        Me.tsbPlay.Text = ">"
        Me.tsbPlay.ToolTipText = "Play"
        '
        'tsbPlayByRev
        '
        Me.tsbPlayByRev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPlayByRev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbPlayByRev.Image = CType(resources.GetObject("tsbPlayByRev.Image"), System.Drawing.Image)
        Me.tsbPlayByRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPlayByRev.Name = "tsbPlayByRev"
        Me.tsbPlayByRev.Size = New System.Drawing.Size(33, 33)
        Me.tsbPlayByRev.Text = ">>"
        Me.tsbPlayByRev.ToolTipText = "Play By Revision"
        Me.tsbPlayByRev.Visible = False
        '
        'tsbNextRev
        '
        Me.tsbNextRev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNextRev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbNextRev.Image = CType(resources.GetObject("tsbNextRev.Image"), System.Drawing.Image)
        Me.tsbNextRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNextRev.Name = "tsbNextRev"
        Me.tsbNextRev.Size = New System.Drawing.Size(33, 33)
        Me.tsbNextRev.Text = ">>|"
        Me.tsbNextRev.ToolTipText = "Next Revision"
        Me.tsbNextRev.Visible = False
        '
        'tlbPlayMode
        '
        Me.tlbPlayMode.AutoSize = False
        Me.tlbPlayMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tlbPlayMode.CanOverflow = False
        Me.tlbPlayMode.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbPlayMode.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlbPlayMode.ImageScalingSize = New System.Drawing.Size(33, 33)
        Me.tlbPlayMode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbToggleView, Me.tsbTogglePlayStyle})
        Me.tlbPlayMode.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tlbPlayMode.Location = New System.Drawing.Point(330, 18)
        Me.tlbPlayMode.Name = "tlbPlayMode"
        Me.tlbPlayMode.Size = New System.Drawing.Size(67, 36)
        Me.tlbPlayMode.TabIndex = 8
        Me.tlbPlayMode.Text = "ToolStrip1"
        '
        'tsbToggleView
        '
        Me.tsbToggleView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbToggleView.Image = CType(resources.GetObject("tsbToggleView.Image"), System.Drawing.Image)
        Me.tsbToggleView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbToggleView.Name = "tsbToggleView"
        Me.tsbToggleView.Size = New System.Drawing.Size(33, 33)
        Me.tsbToggleView.Text = "Toggle View"
        Me.tsbToggleView.ToolTipText = "Toggle View"
        '
        'tsbTogglePlayStyle
        '
        Me.tsbTogglePlayStyle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTogglePlayStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsbTogglePlayStyle.Image = CType(resources.GetObject("tsbTogglePlayStyle.Image"), System.Drawing.Image)
        Me.tsbTogglePlayStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTogglePlayStyle.Name = "tsbTogglePlayStyle"
        Me.tsbTogglePlayStyle.Size = New System.Drawing.Size(33, 33)
        Me.tsbTogglePlayStyle.Text = "R"
        Me.tsbTogglePlayStyle.ToolTipText = "Toggle Play Mode"
        '
        'grpPlayRevisions
        '
        Me.grpPlayRevisions.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.grpPlayRevisions.Controls.Add(Me.lblCurrRevNr)
        Me.grpPlayRevisions.Controls.Add(Me.cmbCurrRevNr)
        Me.grpPlayRevisions.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.grpPlayRevisions.Location = New System.Drawing.Point(12, 195)
        Me.grpPlayRevisions.Name = "grpPlayRevisions"
        Me.grpPlayRevisions.Size = New System.Drawing.Size(385, 56)
        Me.grpPlayRevisions.TabIndex = 9
        Me.grpPlayRevisions.TabStop = False
        Me.grpPlayRevisions.Text = "revisions"
        '
        'lblClose
        '
        Me.lblClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblClose.Location = New System.Drawing.Point(394, 2)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(10, 13)
        Me.lblClose.TabIndex = 10
        Me.lblClose.Text = "X"
        '
        'PlayToolbar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(409, 56)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.grpPlayRevisions)
        Me.Controls.Add(Me.tlbPlayMode)
        Me.Controls.Add(Me.tlbPlayControls)
        Me.Controls.Add(Me.grpPlaySpeed)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PlayToolbar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.TopMost = True
        Me.grpPlaySpeed.ResumeLayout(False)
        Me.grpPlaySpeed.PerformLayout()
        Me.tlbPlayControls.ResumeLayout(False)
        Me.tlbPlayControls.PerformLayout()
        Me.tlbPlayMode.ResumeLayout(False)
        Me.tlbPlayMode.PerformLayout()
        Me.grpPlayRevisions.ResumeLayout(False)
        Me.grpPlayRevisions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstPercentages As System.Windows.Forms.ListBox
    Friend WithEvents radPlayPauseFixed As System.Windows.Forms.RadioButton
    Friend WithEvents tsbFullText As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lstFixedPauseSizes As System.Windows.Forms.ListBox
    Friend WithEvents lblCurrRevNr As System.Windows.Forms.Label
    Friend WithEvents grpPlaySpeed As System.Windows.Forms.GroupBox
    Friend WithEvents radPlayPausePct As System.Windows.Forms.RadioButton
    Friend WithEvents radPlayPauseNormal As System.Windows.Forms.RadioButton
    Friend WithEvents cmbCurrRevNr As System.Windows.Forms.ComboBox
    Friend WithEvents tlbPlayControls As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbReset As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbRewind As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbPause As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbPlay As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbPrevRev As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbRewByRev As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbPlayByRev As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbNextRev As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblPlayMilliseconds As System.Windows.Forms.Label
    Friend WithEvents lblPlayPercent As System.Windows.Forms.Label
    Friend WithEvents radPlayPauseOriginal As System.Windows.Forms.RadioButton
    Friend WithEvents tlbPlayMode As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbToggleView As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbTogglePlayStyle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents grpPlayRevisions As System.Windows.Forms.GroupBox
    Friend WithEvents lblClose As System.Windows.Forms.Label
End Class
