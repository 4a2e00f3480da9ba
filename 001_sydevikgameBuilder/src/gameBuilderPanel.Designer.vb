<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gameBuilderPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BAddMultiPics As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBName As System.Windows.Forms.TextBox
    Friend WithEvents PItems As System.Windows.Forms.Panel
    Friend WithEvents BAdd1 As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BAddMultiPics = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBDescription = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBName = New System.Windows.Forms.TextBox
        Me.PItems = New System.Windows.Forms.Panel
        Me.BAdd1 = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'BAddMultiPics
        '
        Me.BAddMultiPics.Location = New System.Drawing.Point(80, 8)
        Me.BAddMultiPics.Name = "BAddMultiPics"
        Me.BAddMultiPics.Size = New System.Drawing.Size(104, 23)
        Me.BAddMultiPics.TabIndex = 20
        Me.BAddMultiPics.Text = "add pictures"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(400, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Description:"
        '
        'TBDescription
        '
        Me.TBDescription.Location = New System.Drawing.Point(480, 80)
        Me.TBDescription.Multiline = True
        Me.TBDescription.Name = "TBDescription"
        Me.TBDescription.Size = New System.Drawing.Size(232, 96)
        Me.TBDescription.TabIndex = 18
        Me.TBDescription.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(400, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Name:"
        '
        'TBName
        '
        Me.TBName.Location = New System.Drawing.Point(480, 48)
        Me.TBName.Name = "TBName"
        Me.TBName.TabIndex = 16
        Me.TBName.Text = "name"
        '
        'PItems
        '
        Me.PItems.AutoScroll = True
        Me.PItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PItems.Location = New System.Drawing.Point(24, 48)
        Me.PItems.Name = "PItems"
        Me.PItems.Size = New System.Drawing.Size(360, 528)
        Me.PItems.TabIndex = 15
        '
        'BAdd1
        '
        Me.BAdd1.Location = New System.Drawing.Point(16, 8)
        Me.BAdd1.Name = "BAdd1"
        Me.BAdd1.Size = New System.Drawing.Size(40, 23)
        Me.BAdd1.TabIndex = 14
        Me.BAdd1.Text = "add"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "mem"
        Me.SaveFileDialog1.Filter = "Memory game|*.mem"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Picture files|*.jpg;*.bmp"
        Me.OpenFileDialog1.Multiselect = True
        '
        'gameBuilderPanel
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BAddMultiPics, Me.Label2, Me.TBDescription, Me.Label1, Me.TBName, Me.PItems, Me.BAdd1})
        Me.Name = "gameBuilderPanel"
        Me.Size = New System.Drawing.Size(728, 584)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
