Partial Class FNagScreen
    Inherits System.Windows.Forms.Form

    Friend WithEvents LMessage As System.Windows.Forms.Label
    Friend WithEvents BOK As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LMessage = New System.Windows.Forms.Label()
        Me.BOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LMessage
        '
        Me.LMessage.Location = New System.Drawing.Point(16, 16)
        Me.LMessage.Name = "LMessage"
        Me.LMessage.Size = New System.Drawing.Size(448, 80)
        '
        'BOK
        '
        Me.BOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BOK.Location = New System.Drawing.Point(388, 104)
        Me.BOK.Name = "BOK"
        Me.BOK.Text = "OK"
        '
        'FNagScreen
        '
        Me.AcceptButton = Me.BOK
        Me.ClientSize = New System.Drawing.Size(480, 140)
        Me.Controls.Add(Me.LMessage)
        Me.Controls.Add(Me.BOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FNagScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memory - unregistered copy"
        Me.ResumeLayout(False)
    End Sub

End Class
