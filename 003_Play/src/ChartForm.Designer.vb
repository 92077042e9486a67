<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChartForm
    Inherits Play.BorderlessSizeableForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.grpCheckGraph = New System.Windows.Forms.GroupBox
Me.cmbRangeMax = New System.Windows.Forms.ComboBox
Me.cmbRangeMin = New System.Windows.Forms.ComboBox
Me.lblRangeTo = New System.Windows.Forms.Label
Me.lblRange = New System.Windows.Forms.Label
Me.chkKey = New System.Windows.Forms.CheckBox
Me.chkPauseSize = New System.Windows.Forms.CheckBox
Me.chkPresentCharCount = New System.Windows.Forms.CheckBox
Me.chkTotalCharCount = New System.Windows.Forms.CheckBox
Me.chkRevisions = New System.Windows.Forms.CheckBox
Me.chkPauses = New System.Windows.Forms.CheckBox
Me.chkCursorPositionAfterEvent = New System.Windows.Forms.CheckBox
Me.chkCharacters = New System.Windows.Forms.CheckBox
Me.pnlChart = New System.Windows.Forms.Panel
Me.lblClose = New System.Windows.Forms.Label
Me.trkEvent = New System.Windows.Forms.TrackBar
Me.lblCurrEventKeyData = New System.Windows.Forms.Label
Me.lblCurrEventKey = New System.Windows.Forms.Label
Me.lblToggleLegend = New System.Windows.Forms.Label
Me.btnSave = New System.Windows.Forms.Button
Me.grpCheckGraph.SuspendLayout()
CType(Me.trkEvent, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'grpCheckGraph
'
Me.grpCheckGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.grpCheckGraph.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
Me.grpCheckGraph.Controls.Add(Me.btnSave)
Me.grpCheckGraph.Controls.Add(Me.cmbRangeMax)
Me.grpCheckGraph.Controls.Add(Me.cmbRangeMin)
Me.grpCheckGraph.Controls.Add(Me.lblRangeTo)
Me.grpCheckGraph.Controls.Add(Me.lblRange)
Me.grpCheckGraph.Controls.Add(Me.chkKey)
Me.grpCheckGraph.Controls.Add(Me.chkPauseSize)
Me.grpCheckGraph.Controls.Add(Me.chkPresentCharCount)
Me.grpCheckGraph.Controls.Add(Me.chkTotalCharCount)
Me.grpCheckGraph.Controls.Add(Me.chkRevisions)
Me.grpCheckGraph.Controls.Add(Me.chkPauses)
Me.grpCheckGraph.Controls.Add(Me.chkCursorPositionAfterEvent)
Me.grpCheckGraph.Controls.Add(Me.chkCharacters)
Me.grpCheckGraph.Font = New System.Drawing.Font("Tahoma", 11.25!)
Me.grpCheckGraph.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
Me.grpCheckGraph.Location = New System.Drawing.Point(143, 27)
Me.grpCheckGraph.Name = "grpCheckGraph"
Me.grpCheckGraph.Size = New System.Drawing.Size(159, 332)
Me.grpCheckGraph.TabIndex = 4
Me.grpCheckGraph.TabStop = False
Me.grpCheckGraph.Text = "Legend"
'
'cmbRangeMax
'
Me.cmbRangeMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
Me.cmbRangeMax.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.cmbRangeMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
Me.cmbRangeMax.FormattingEnabled = True
Me.cmbRangeMax.Location = New System.Drawing.Point(58, 249)
Me.cmbRangeMax.Name = "cmbRangeMax"
Me.cmbRangeMax.Size = New System.Drawing.Size(75, 24)
Me.cmbRangeMax.TabIndex = 20
'
'cmbRangeMin
'
Me.cmbRangeMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
Me.cmbRangeMin.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.cmbRangeMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
Me.cmbRangeMin.FormattingEnabled = True
Me.cmbRangeMin.Location = New System.Drawing.Point(58, 208)
Me.cmbRangeMin.Name = "cmbRangeMin"
Me.cmbRangeMin.Size = New System.Drawing.Size(75, 24)
Me.cmbRangeMin.TabIndex = 19
'
'lblRangeTo
'
Me.lblRangeTo.AutoSize = True
Me.lblRangeTo.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.lblRangeTo.Location = New System.Drawing.Point(6, 234)
Me.lblRangeTo.Name = "lblRangeTo"
Me.lblRangeTo.Size = New System.Drawing.Size(19, 16)
Me.lblRangeTo.TabIndex = 21
Me.lblRangeTo.Text = "to"
Me.lblRangeTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblRange
'
Me.lblRange.AutoSize = True
Me.lblRange.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.lblRange.Location = New System.Drawing.Point(6, 208)
Me.lblRange.Name = "lblRange"
Me.lblRange.Size = New System.Drawing.Size(46, 16)
Me.lblRange.TabIndex = 18
Me.lblRange.Text = "range:"
Me.lblRange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'chkKey
'
Me.chkKey.AutoSize = True
Me.chkKey.Checked = True
Me.chkKey.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkKey.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkKey.Location = New System.Drawing.Point(35, 159)
Me.chkKey.Name = "chkKey"
Me.chkKey.Size = New System.Drawing.Size(53, 20)
Me.chkKey.TabIndex = 17
Me.chkKey.Text = "lines"
Me.chkKey.UseVisualStyleBackColor = True
'
'chkPauseSize
'
Me.chkPauseSize.AutoSize = True
Me.chkPauseSize.Checked = True
Me.chkPauseSize.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkPauseSize.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkPauseSize.Location = New System.Drawing.Point(35, 140)
Me.chkPauseSize.Name = "chkPauseSize"
Me.chkPauseSize.Size = New System.Drawing.Size(51, 20)
Me.chkPauseSize.TabIndex = 16
Me.chkPauseSize.Text = "dots"
Me.chkPauseSize.UseVisualStyleBackColor = True
'
'chkPresentCharCount
'
Me.chkPresentCharCount.AutoSize = True
Me.chkPresentCharCount.Checked = True
Me.chkPresentCharCount.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkPresentCharCount.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkPresentCharCount.Location = New System.Drawing.Point(35, 67)
Me.chkPresentCharCount.Name = "chkPresentCharCount"
Me.chkPresentCharCount.Size = New System.Drawing.Size(62, 20)
Me.chkPresentCharCount.TabIndex = 15
Me.chkPresentCharCount.Text = "in text"
Me.chkPresentCharCount.UseVisualStyleBackColor = True
'
'chkTotalCharCount
'
Me.chkTotalCharCount.AutoSize = True
Me.chkTotalCharCount.Checked = True
Me.chkTotalCharCount.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkTotalCharCount.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkTotalCharCount.Location = New System.Drawing.Point(35, 48)
Me.chkTotalCharCount.Name = "chkTotalCharCount"
Me.chkTotalCharCount.Size = New System.Drawing.Size(80, 20)
Me.chkTotalCharCount.TabIndex = 14
Me.chkTotalCharCount.Text = "produced"
Me.chkTotalCharCount.UseVisualStyleBackColor = True
'
'chkRevisions
'
Me.chkRevisions.AutoSize = True
Me.chkRevisions.Checked = True
Me.chkRevisions.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkRevisions.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkRevisions.Location = New System.Drawing.Point(7, 185)
Me.chkRevisions.Name = "chkRevisions"
Me.chkRevisions.Size = New System.Drawing.Size(77, 20)
Me.chkRevisions.TabIndex = 13
Me.chkRevisions.Text = "revisions"
Me.chkRevisions.UseVisualStyleBackColor = True
'
'chkPauses
'
Me.chkPauses.AutoSize = True
Me.chkPauses.Checked = True
Me.chkPauses.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkPauses.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkPauses.Location = New System.Drawing.Point(7, 119)
Me.chkPauses.Name = "chkPauses"
Me.chkPauses.Size = New System.Drawing.Size(67, 20)
Me.chkPauses.TabIndex = 12
Me.chkPauses.Text = "pauses"
Me.chkPauses.UseVisualStyleBackColor = True
'
'chkCursorPositionAfterEvent
'
Me.chkCursorPositionAfterEvent.AutoSize = True
Me.chkCursorPositionAfterEvent.Checked = True
Me.chkCursorPositionAfterEvent.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkCursorPositionAfterEvent.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkCursorPositionAfterEvent.Location = New System.Drawing.Point(7, 93)
Me.chkCursorPositionAfterEvent.Name = "chkCursorPositionAfterEvent"
Me.chkCursorPositionAfterEvent.Size = New System.Drawing.Size(132, 20)
Me.chkCursorPositionAfterEvent.TabIndex = 11
Me.chkCursorPositionAfterEvent.Text = "cursor endposition"
Me.chkCursorPositionAfterEvent.UseVisualStyleBackColor = True
'
'chkCharacters
'
Me.chkCharacters.AutoSize = True
Me.chkCharacters.Checked = True
Me.chkCharacters.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkCharacters.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.chkCharacters.Location = New System.Drawing.Point(7, 28)
Me.chkCharacters.Name = "chkCharacters"
Me.chkCharacters.Size = New System.Drawing.Size(87, 20)
Me.chkCharacters.TabIndex = 10
Me.chkCharacters.Text = "characters"
Me.chkCharacters.UseVisualStyleBackColor = True
'
'pnlChart
'
Me.pnlChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.pnlChart.Location = New System.Drawing.Point(13, 41)
Me.pnlChart.Name = "pnlChart"
Me.pnlChart.Size = New System.Drawing.Size(118, 328)
Me.pnlChart.TabIndex = 5
'
'lblClose
'
Me.lblClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lblClose.AutoSize = True
Me.lblClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
Me.lblClose.Location = New System.Drawing.Point(287, 9)
Me.lblClose.Name = "lblClose"
Me.lblClose.Size = New System.Drawing.Size(15, 13)
Me.lblClose.TabIndex = 17
Me.lblClose.Text = "X"
Me.lblClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'trkEvent
'
Me.trkEvent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.trkEvent.AutoSize = False
Me.trkEvent.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
Me.trkEvent.Location = New System.Drawing.Point(12, 25)
Me.trkEvent.Name = "trkEvent"
Me.trkEvent.Size = New System.Drawing.Size(119, 20)
Me.trkEvent.SmallChange = 10
Me.trkEvent.TabIndex = 18
Me.trkEvent.TickFrequency = 10
Me.trkEvent.TickStyle = System.Windows.Forms.TickStyle.None
'
'lblCurrEventKeyData
'
Me.lblCurrEventKeyData.AutoSize = True
Me.lblCurrEventKeyData.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
Me.lblCurrEventKeyData.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.lblCurrEventKeyData.Location = New System.Drawing.Point(85, 9)
Me.lblCurrEventKeyData.Name = "lblCurrEventKeyData"
Me.lblCurrEventKeyData.Size = New System.Drawing.Size(46, 16)
Me.lblCurrEventKeyData.TabIndex = 19
Me.lblCurrEventKeyData.Text = "0:0:00"
Me.lblCurrEventKeyData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblCurrEventKey
'
Me.lblCurrEventKey.AutoSize = True
Me.lblCurrEventKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
Me.lblCurrEventKey.Font = New System.Drawing.Font("Tahoma", 9.75!)
Me.lblCurrEventKey.Location = New System.Drawing.Point(12, 9)
Me.lblCurrEventKey.Name = "lblCurrEventKey"
Me.lblCurrEventKey.Size = New System.Drawing.Size(73, 16)
Me.lblCurrEventKey.TabIndex = 22
Me.lblCurrEventKey.Text = "event time:"
Me.lblCurrEventKey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblToggleLegend
'
Me.lblToggleLegend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.lblToggleLegend.AutoSize = True
Me.lblToggleLegend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
Me.lblToggleLegend.Location = New System.Drawing.Point(267, 9)
Me.lblToggleLegend.Name = "lblToggleLegend"
Me.lblToggleLegend.Size = New System.Drawing.Size(14, 13)
Me.lblToggleLegend.TabIndex = 23
Me.lblToggleLegend.Text = "L"
Me.lblToggleLegend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'btnSave
'
Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
Me.btnSave.Location = New System.Drawing.Point(58, 289)
Me.btnSave.Name = "btnSave"
Me.btnSave.Size = New System.Drawing.Size(75, 37)
Me.btnSave.TabIndex = 22
Me.btnSave.Text = "save"
Me.btnSave.UseVisualStyleBackColor = True
'
'ChartForm
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
Me.ClientSize = New System.Drawing.Size(314, 371)
Me.Controls.Add(Me.trkEvent)
Me.Controls.Add(Me.pnlChart)
Me.Controls.Add(Me.lblToggleLegend)
Me.Controls.Add(Me.lblCurrEventKeyData)
Me.Controls.Add(Me.lblClose)
Me.Controls.Add(Me.grpCheckGraph)
Me.Controls.Add(Me.lblCurrEventKey)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
Me.Name = "ChartForm"
Me.Text = "ChartForm"
Me.grpCheckGraph.ResumeLayout(False)
Me.grpCheckGraph.PerformLayout()
CType(Me.trkEvent, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents grpCheckGraph As System.Windows.Forms.GroupBox
    Friend WithEvents pnlChart As System.Windows.Forms.Panel
    Friend WithEvents chkKey As System.Windows.Forms.CheckBox
    Friend WithEvents chkPauseSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkPresentCharCount As System.Windows.Forms.CheckBox
    Friend WithEvents chkTotalCharCount As System.Windows.Forms.CheckBox
    Friend WithEvents chkRevisions As System.Windows.Forms.CheckBox
    Friend WithEvents chkPauses As System.Windows.Forms.CheckBox
    Friend WithEvents chkCursorPositionAfterEvent As System.Windows.Forms.CheckBox
    Friend WithEvents chkCharacters As System.Windows.Forms.CheckBox
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents trkEvent As System.Windows.Forms.TrackBar
    Friend WithEvents lblCurrEventKeyData As System.Windows.Forms.Label
    Friend WithEvents lblRange As System.Windows.Forms.Label
    Friend WithEvents cmbRangeMax As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRangeMin As System.Windows.Forms.ComboBox
    Friend WithEvents lblRangeTo As System.Windows.Forms.Label
    Friend WithEvents lblCurrEventKey As System.Windows.Forms.Label
    Friend WithEvents lblToggleLegend As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
