Partial Class FRegister
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBKey As System.Windows.Forms.TextBox
    Friend WithEvents BOK As System.Windows.Forms.Button
    Friend WithEvents BCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBKey = New System.Windows.Forms.TextBox()
        Me.BOK = New System.Windows.Forms.Button()
        Me.BCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.Text = "Name:"
        '
        'TBName
        '
        Me.TBName.Location = New System.Drawing.Point(88, 16)
        Me.TBName.Name = "TBName"
        Me.TBName.Size = New System.Drawing.Size(232, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.Text = "Key:"
        '
        'TBKey
        '
        Me.TBKey.Location = New System.Drawing.Point(88, 48)
        Me.TBKey.Name = "TBKey"
        Me.TBKey.Size = New System.Drawing.Size(232, 20)
        '
        'BOK
        '
        Me.BOK.Location = New System.Drawing.Point(164, 84)
        Me.BOK.Name = "BOK"
        Me.BOK.Text = "Register"
        '
        'BCancel
        '
        Me.BCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BCancel.Location = New System.Drawing.Point(248, 84)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Text = "Cancel"
        '
        'FRegister
        '
        Me.AcceptButton = Me.BOK
        Me.CancelButton = Me.BCancel
        Me.ClientSize = New System.Drawing.Size(340, 120)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBKey)
        Me.Controls.Add(Me.BOK)
        Me.Controls.Add(Me.BCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRegister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Register"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
