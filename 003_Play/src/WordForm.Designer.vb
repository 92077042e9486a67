<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WordForm
    Inherits BorderlessSizeableForm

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
        Me.WinWordControl1 = New WinWordControl.WinWordControl
        Me.TransPanel1 = New WinWordControl.TransPanel
        Me.SuspendLayout()
        '
        'WinWordControl1
        '
        Me.WinWordControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WinWordControl1.Location = New System.Drawing.Point(46, 33)
        Me.WinWordControl1.Name = "WinWordControl1"
        Me.WinWordControl1.Size = New System.Drawing.Size(440, 336)
        Me.WinWordControl1.TabIndex = 8
        '
        'TransPanel1
        '
        Me.TransPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TransPanel1.Location = New System.Drawing.Point(46, 33)
        Me.TransPanel1.Name = "TransPanel1"
        Me.TransPanel1.Size = New System.Drawing.Size(423, 336)
        Me.TransPanel1.TabIndex = 17
        '
        'WordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(529, 402)
        Me.Controls.Add(Me.TransPanel1)
        Me.Controls.Add(Me.WinWordControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "WordForm"
        Me.Opacity = 0
        Me.Text = "Word"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WinWordControl1 As WinWordControl.WinWordControl
    Friend WithEvents TransPanel1 As WinWordControl.TransPanel
End Class
