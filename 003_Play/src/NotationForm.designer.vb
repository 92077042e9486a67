<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotationForm
    Inherits BorderlessSizeableForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkUseRecNr = New System.Windows.Forms.CheckBox
        Me.chkColored = New System.Windows.Forms.CheckBox
        Me.rtfNotation = New System.Windows.Forms.RichTextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblClose = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkUseRecNr
        '
        Me.chkUseRecNr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUseRecNr.AutoSize = True
        Me.chkUseRecNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.chkUseRecNr.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.chkUseRecNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.chkUseRecNr.Location = New System.Drawing.Point(99, 6)
        Me.chkUseRecNr.Name = "chkUseRecNr"
        Me.chkUseRecNr.Size = New System.Drawing.Size(177, 20)
        Me.chkUseRecNr.TabIndex = 2
        Me.chkUseRecNr.Text = "Use embedded numbering"
        Me.chkUseRecNr.UseVisualStyleBackColor = False
        '
        'chkColored
        '
        Me.chkColored.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkColored.AutoSize = True
        Me.chkColored.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.chkColored.Checked = True
        Me.chkColored.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkColored.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.chkColored.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.chkColored.Location = New System.Drawing.Point(13, 6)
        Me.chkColored.Name = "chkColored"
        Me.chkColored.Size = New System.Drawing.Size(97, 20)
        Me.chkColored.TabIndex = 1
        Me.chkColored.Text = "Show colors"
        Me.chkColored.UseVisualStyleBackColor = False
        '
        'rtfNotation
        '
        Me.rtfNotation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtfNotation.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.rtfNotation.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.rtfNotation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.rtfNotation.Location = New System.Drawing.Point(13, 22)
        Me.rtfNotation.Name = "rtfNotation"
        Me.rtfNotation.ReadOnly = True
        Me.rtfNotation.Size = New System.Drawing.Size(267, 222)
        Me.rtfNotation.TabIndex = 4
        Me.rtfNotation.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Panel1.Controls.Add(Me.chkUseRecNr)
        Me.Panel1.Controls.Add(Me.chkColored)
        Me.Panel1.Location = New System.Drawing.Point(4, 250)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(283, 29)
        Me.Panel1.TabIndex = 5
        '
        'lblClose
        '
        Me.lblClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClose.AutoSize = True
        Me.lblClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblClose.Location = New System.Drawing.Point(265, 6)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(15, 13)
        Me.lblClose.TabIndex = 8
        Me.lblClose.Text = "X"
        '
        'NotationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(292, 285)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.rtfNotation)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NotationForm"
        Me.Text = "NotationForm"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkUseRecNr As System.Windows.Forms.CheckBox
    Friend WithEvents chkColored As System.Windows.Forms.CheckBox
    Friend WithEvents rtfNotation As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblClose As System.Windows.Forms.Label
End Class
