Partial Class FAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents LAbout As System.Windows.Forms.Label
    Friend WithEvents BOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LAbout = New System.Windows.Forms.Label()
        Me.BOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LAbout
        '
        Me.LAbout.Location = New System.Drawing.Point(16, 16)
        Me.LAbout.Name = "LAbout"
        Me.LAbout.Size = New System.Drawing.Size(288, 64)
        Me.LAbout.Text = "Memory" & vbCrLf & vbCrLf & "A memory card game by sydevik: turn the cards two at a time and find the pairs."
        '
        'BOK
        '
        Me.BOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BOK.Location = New System.Drawing.Point(228, 88)
        Me.BOK.Name = "BOK"
        Me.BOK.Text = "OK"
        '
        'FAbout
        '
        Me.AcceptButton = Me.BOK
        Me.ClientSize = New System.Drawing.Size(320, 124)
        Me.Controls.Add(Me.LAbout)
        Me.Controls.Add(Me.BOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Memory"
        Me.ResumeLayout(False)
    End Sub

End Class
