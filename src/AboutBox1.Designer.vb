Partial Class AboutBox1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.OKButton = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(16, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(256, 16)
    Me.Label1.TabIndex = 0
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(16, 40)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(256, 16)
    Me.Label2.TabIndex = 1
    '
    'OKButton
    '
    Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.OKButton.Location = New System.Drawing.Point(192, 72)
    Me.OKButton.Name = "OKButton"
    Me.OKButton.Size = New System.Drawing.Size(80, 24)
    Me.OKButton.TabIndex = 2
    Me.OKButton.Text = "OK"
    '
    'AboutBox1
    '
    Me.AcceptButton = Me.OKButton
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
    Me.ClientSize = New System.Drawing.Size(288, 110)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.OKButton)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "AboutBox1"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.ResumeLayout(False)

  End Sub
End Class
