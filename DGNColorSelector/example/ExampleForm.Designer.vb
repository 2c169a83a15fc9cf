<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExampleForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DgnColorControl1 = New DGNColorSelector.DGNColorControl()
        Me.ButtonRead = New System.Windows.Forms.Button()
        Me.LabelSelection = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DgnColorControl1
        '
        Me.DgnColorControl1.Location = New System.Drawing.Point(12, 12)
        Me.DgnColorControl1.Name = "DgnColorControl1"
        Me.DgnColorControl1.Size = New System.Drawing.Size(180, 22)
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(200, 11)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(100, 24)
        Me.ButtonRead.Text = "Read selection"
        '
        'LabelSelection
        '
        Me.LabelSelection.AutoSize = True
        Me.LabelSelection.Location = New System.Drawing.Point(12, 44)
        Me.LabelSelection.Name = "LabelSelection"
        '
        'ExampleForm
        '
        Me.ClientSize = New System.Drawing.Size(320, 300)
        Me.Controls.Add(Me.DgnColorControl1)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.LabelSelection)
        Me.Name = "ExampleForm"
        Me.Text = "DGN colour selector"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents DgnColorControl1 As DGNColorSelector.DGNColorControl
    Friend WithEvents ButtonRead As System.Windows.Forms.Button
    Friend WithEvents LabelSelection As System.Windows.Forms.Label

End Class
