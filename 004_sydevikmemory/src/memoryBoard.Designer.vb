Partial Public Class memoryBoard
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'memoryBoard
        '
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(46, Byte), CType(58, Byte), CType(74, Byte))
        Me.Name = "memoryBoard"
        Me.Size = New System.Drawing.Size(576, 360)

    End Sub

End Class
