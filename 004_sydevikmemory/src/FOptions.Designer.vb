Partial Class FOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents CBWinnersTurn As System.Windows.Forms.CheckBox
    Friend WithEvents BOK As System.Windows.Forms.Button
    Friend WithEvents BCancel As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CBWinnersTurn = New System.Windows.Forms.CheckBox()
        Me.BOK = New System.Windows.Forms.Button()
        Me.BCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CBWinnersTurn
        '
        Me.CBWinnersTurn.Location = New System.Drawing.Point(16, 16)
        Me.CBWinnersTurn.Name = "CBWinnersTurn"
        Me.CBWinnersTurn.Size = New System.Drawing.Size(328, 24)
        Me.CBWinnersTurn.Text = "Winner's turn: a match earns another turn"
        '
        'BOK
        '
        Me.BOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BOK.Location = New System.Drawing.Point(184, 56)
        Me.BOK.Name = "BOK"
        Me.BOK.Text = "OK"
        '
        'BCancel
        '
        Me.BCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BCancel.Location = New System.Drawing.Point(268, 56)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Text = "Cancel"
        '
        'FOptions
        '
        Me.AcceptButton = Me.BOK
        Me.CancelButton = Me.BCancel
        Me.ClientSize = New System.Drawing.Size(360, 92)
        Me.Controls.Add(Me.CBWinnersTurn)
        Me.Controls.Add(Me.BOK)
        Me.Controls.Add(Me.BCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ResumeLayout(False)
    End Sub

End Class
