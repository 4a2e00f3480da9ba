Partial Class gameBuilder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BAdd1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PItems As System.Windows.Forms.Panel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TBName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBDescription As System.Windows.Forms.TextBox
    Friend WithEvents BAddMultiPics As System.Windows.Forms.Button
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents BClose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(gameBuilder))
        Me.BAdd1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PItems = New System.Windows.Forms.Panel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TBName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBDescription = New System.Windows.Forms.TextBox()
        Me.BAddMultiPics = New System.Windows.Forms.Button()
        Me.BSave = New System.Windows.Forms.Button()
        Me.BClose = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'BAdd1
        '
        Me.BAdd1.Location = New System.Drawing.Point(32, 24)
        Me.BAdd1.Name = "BAdd1"
        Me.BAdd1.Size = New System.Drawing.Size(72, 23)
        Me.BAdd1.TabIndex = 1
        Me.BAdd1.Text = "Add Pair"
        Me.ToolTip1.SetToolTip(Me.BAdd1, "Adds only one pair of empty cards")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Picture files|*.jpg;*.bmp;*.gif"
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'PItems
        '
        Me.PItems.AutoScroll = True
        Me.PItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PItems.Location = New System.Drawing.Point(32, 64)
        Me.PItems.Name = "PItems"
        Me.PItems.Size = New System.Drawing.Size(360, 528)
        Me.PItems.TabIndex = 8
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "mem"
        Me.SaveFileDialog1.Filter = "Memory game|*.mem"
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'TBName
        '
        Me.TBName.Location = New System.Drawing.Point(488, 64)
        Me.TBName.Name = "TBName"
        Me.TBName.TabIndex = 9
        Me.TBName.Text = "name"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(408, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Name:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(408, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Description:"
        '
        'TBDescription
        '
        Me.TBDescription.Location = New System.Drawing.Point(488, 96)
        Me.TBDescription.Multiline = True
        Me.TBDescription.Name = "TBDescription"
        Me.TBDescription.Size = New System.Drawing.Size(232, 96)
        Me.TBDescription.TabIndex = 11
        Me.TBDescription.Text = ""
        '
        'BAddMultiPics
        '
        Me.BAddMultiPics.Location = New System.Drawing.Point(112, 24)
        Me.BAddMultiPics.Name = "BAddMultiPics"
        Me.BAddMultiPics.Size = New System.Drawing.Size(104, 23)
        Me.BAddMultiPics.TabIndex = 13
        Me.BAddMultiPics.Text = "Add Pictures"
        Me.ToolTip1.SetToolTip(Me.BAddMultiPics, "Lets you add a batch of multiple pictures")
        '
        'BSave
        '
        Me.BSave.Location = New System.Drawing.Point(696, 584)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(120, 23)
        Me.BSave.TabIndex = 14
        Me.BSave.Text = "Save Card Deck"
        '
        'BClose
        '
        Me.BClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BClose.Location = New System.Drawing.Point(824, 584)
        Me.BClose.Name = "BClose"
        Me.BClose.Size = New System.Drawing.Size(120, 23)
        Me.BClose.TabIndex = 15
        Me.BClose.Text = "Close"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(472, 232)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(423, 325)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'gameBuilder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.BClose
        Me.ClientSize = New System.Drawing.Size(960, 622)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BClose)
        Me.Controls.Add(Me.BSave)
        Me.Controls.Add(Me.BAddMultiPics)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBDescription)
        Me.Controls.Add(Me.TBName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PItems)
        Me.Controls.Add(Me.BAdd1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "gameBuilder"
        Me.ShowInTaskbar = False
        Me.Text = "Game Builder"
        Me.ResumeLayout(False)

    End Sub

End Class
