Partial Class splash
    Inherits System.Windows.Forms.Form

    Friend WithEvents LName As System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LName
        '
        Me.LName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LName.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold)
        Me.LName.ForeColor = System.Drawing.Color.White
        Me.LName.Name = "LName"
        Me.LName.Text = "Memory"
        Me.LName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'splash
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(46, Byte), CType(58, Byte), CType(74, Byte))
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.Controls.Add(Me.LName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "splash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memory"
        Me.ResumeLayout(False)
    End Sub

End Class
