Partial Class FMemoryMain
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

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MMFile As System.Windows.Forms.MenuItem
    Friend WithEvents MIOpen As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PBSelectedCard As System.Windows.Forms.PictureBox
    Friend WithEvents PMonitor As System.Windows.Forms.Panel
    Friend WithEvents MIExit As System.Windows.Forms.MenuItem
    Friend WithEvents MMHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MIAbout As System.Windows.Forms.MenuItem
    Friend WithEvents LMistakes As System.Windows.Forms.Label
    Friend WithEvents LName As System.Windows.Forms.Label
    Friend WithEvents LDescription As System.Windows.Forms.Label
    Friend WithEvents MMGame As System.Windows.Forms.MenuItem
    Friend WithEvents MIHvsH As System.Windows.Forms.MenuItem
    Friend WithEvents MIHVsC As System.Windows.Forms.MenuItem
    Friend WithEvents MISoliter As System.Windows.Forms.MenuItem
    Friend WithEvents MIEasy As System.Windows.Forms.MenuItem
    Friend WithEvents MIHard As System.Windows.Forms.MenuItem
    Friend WithEvents MIImpossible As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents LPlayer1Score As System.Windows.Forms.Label
    Friend WithEvents LPlayer2Score As System.Windows.Forms.Label
    Friend WithEvents PBTopBorder As System.Windows.Forms.PictureBox
    Friend WithEvents PBDownBorder As System.Windows.Forms.PictureBox
    Friend WithEvents PBPlayer1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBPlayer2 As System.Windows.Forms.PictureBox
    Friend WithEvents PBName As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LUserMsgs As System.Windows.Forms.Label
    Friend WithEvents MMTools As System.Windows.Forms.MenuItem
    Friend WithEvents MIOptions As System.Windows.Forms.MenuItem
    Friend WithEvents PMPlayer1Turn As System.Windows.Forms.PictureBox
    Friend WithEvents PMPlayer2Turn As System.Windows.Forms.PictureBox
    Friend WithEvents MemoryBoard1 As sydevik.memory.memoryBoard
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents MIBuildCardDeck As System.Windows.Forms.MenuItem
    Friend WithEvents MIRegister As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MIDLCards As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FMemoryMain))
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MMFile = New System.Windows.Forms.MenuItem
        Me.MIOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MIExit = New System.Windows.Forms.MenuItem
        Me.MMGame = New System.Windows.Forms.MenuItem
        Me.MIHvsH = New System.Windows.Forms.MenuItem
        Me.MIHVsC = New System.Windows.Forms.MenuItem
        Me.MIEasy = New System.Windows.Forms.MenuItem
        Me.MIHard = New System.Windows.Forms.MenuItem
        Me.MIImpossible = New System.Windows.Forms.MenuItem
        Me.MISoliter = New System.Windows.Forms.MenuItem
        Me.MMTools = New System.Windows.Forms.MenuItem
        Me.MIOptions = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MIBuildCardDeck = New System.Windows.Forms.MenuItem
        Me.MIDLCards = New System.Windows.Forms.MenuItem
        Me.MIRegister = New System.Windows.Forms.MenuItem
        Me.MMHelp = New System.Windows.Forms.MenuItem
        Me.MIAbout = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PBSelectedCard = New System.Windows.Forms.PictureBox
        Me.PMonitor = New System.Windows.Forms.Panel
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.MemoryBoard1 = New sydevik.memory.memoryBoard
        Me.PMPlayer2Turn = New System.Windows.Forms.PictureBox
        Me.PMPlayer1Turn = New System.Windows.Forms.PictureBox
        Me.LUserMsgs = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PBName = New System.Windows.Forms.PictureBox
        Me.PBPlayer2 = New System.Windows.Forms.PictureBox
        Me.PBPlayer1 = New System.Windows.Forms.PictureBox
        Me.PBDownBorder = New System.Windows.Forms.PictureBox
        Me.PBTopBorder = New System.Windows.Forms.PictureBox
        Me.LPlayer2Score = New System.Windows.Forms.Label
        Me.LPlayer1Score = New System.Windows.Forms.Label
        Me.LDescription = New System.Windows.Forms.Label
        Me.LName = New System.Windows.Forms.Label
        Me.LMistakes = New System.Windows.Forms.Label
        Me.PMonitor.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MMFile, Me.MMGame, Me.MMTools, Me.MMHelp})
        '
        'MMFile
        '
        Me.MMFile.Index = 0
        Me.MMFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIOpen, Me.MenuItem1, Me.MIExit})
        Me.MMFile.Text = "&File"
        '
        'MIOpen
        '
        Me.MIOpen.Index = 0
        Me.MIOpen.Text = "&Open"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'MIExit
        '
        Me.MIExit.Index = 2
        Me.MIExit.Text = "E&xit"
        '
        'MMGame
        '
        Me.MMGame.Index = 1
        Me.MMGame.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIHvsH, Me.MIHVsC, Me.MISoliter})
        Me.MMGame.Text = "Start &Game"
        '
        'MIHvsH
        '
        Me.MIHvsH.Index = 0
        Me.MIHvsH.Text = "&Human Vs Human"
        '
        'MIHVsC
        '
        Me.MIHVsC.Index = 1
        Me.MIHVsC.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIEasy, Me.MIHard, Me.MIImpossible})
        Me.MIHVsC.Text = "Human Vs &Computer"
        '
        'MIEasy
        '
        Me.MIEasy.Index = 0
        Me.MIEasy.Text = "&Easy"
        '
        'MIHard
        '
        Me.MIHard.Index = 1
        Me.MIHard.Text = "&Hard"
        '
        'MIImpossible
        '
        Me.MIImpossible.Index = 2
        Me.MIImpossible.Text = "&Impossible"
        '
        'MISoliter
        '
        Me.MISoliter.Index = 2
        Me.MISoliter.Text = "&Solitary"
        '
        'MMTools
        '
        Me.MMTools.Index = 2
        Me.MMTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIOptions, Me.MenuItem2, Me.MIBuildCardDeck, Me.MIDLCards, Me.MIRegister})
        Me.MMTools.Text = "&Tools"
        '
        'MIOptions
        '
        Me.MIOptions.Index = 0
        Me.MIOptions.Text = "Options..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MIBuildCardDeck
        '
        Me.MIBuildCardDeck.Index = 2
        Me.MIBuildCardDeck.Text = "&Build a Card Deck..."
        '
        'MIDLCards
        '
        Me.MIDLCards.Index = 3
        Me.MIDLCards.Text = "Download New Card Decks"
        '
        'MIRegister
        '
        Me.MIRegister.Index = 4
        Me.MIRegister.Text = "&Register"
        '
        'MMHelp
        '
        Me.MMHelp.Index = 3
        Me.MMHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIAbout})
        Me.MMHelp.Text = "&Help"
        '
        'MIAbout
        '
        Me.MIAbout.Index = 0
        Me.MIAbout.Text = "&About"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "Memory files|*.mem"
        Me.OpenFileDialog.RestoreDirectory = True
        Me.OpenFileDialog.Title = "Memory file to play"
        '
        'PBSelectedCard
        '
        Me.PBSelectedCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBSelectedCard.Location = New System.Drawing.Point(676, 16)
        Me.PBSelectedCard.Name = "PBSelectedCard"
        Me.PBSelectedCard.Size = New System.Drawing.Size(336, 336)
        Me.PBSelectedCard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBSelectedCard.TabIndex = 2
        Me.PBSelectedCard.TabStop = False
        '
        'PMonitor
        '
        Me.PMonitor.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.PMonitor.Controls.Add(Me.PictureBox5)
        Me.PMonitor.Controls.Add(Me.MemoryBoard1)
        Me.PMonitor.Controls.Add(Me.PMPlayer2Turn)
        Me.PMonitor.Controls.Add(Me.PMPlayer1Turn)
        Me.PMonitor.Controls.Add(Me.LUserMsgs)
        Me.PMonitor.Controls.Add(Me.PictureBox2)
        Me.PMonitor.Controls.Add(Me.PictureBox1)
        Me.PMonitor.Controls.Add(Me.PBName)
        Me.PMonitor.Controls.Add(Me.PBPlayer2)
        Me.PMonitor.Controls.Add(Me.PBPlayer1)
        Me.PMonitor.Controls.Add(Me.PBDownBorder)
        Me.PMonitor.Controls.Add(Me.PBTopBorder)
        Me.PMonitor.Controls.Add(Me.LPlayer2Score)
        Me.PMonitor.Controls.Add(Me.LPlayer1Score)
        Me.PMonitor.Controls.Add(Me.LDescription)
        Me.PMonitor.Controls.Add(Me.LName)
        Me.PMonitor.Controls.Add(Me.PBSelectedCard)
        Me.PMonitor.Controls.Add(Me.LMistakes)
        Me.PMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMonitor.Location = New System.Drawing.Point(0, 0)
        Me.PMonitor.Name = "PMonitor"
        Me.PMonitor.Size = New System.Drawing.Size(1028, 617)
        Me.PMonitor.TabIndex = 3
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(80, 8)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(449, 75)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 28
        Me.PictureBox5.TabStop = False
        '
        'MemoryBoard1
        '
        Me.MemoryBoard1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.MemoryBoard1.AutoScroll = True
        Me.MemoryBoard1.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.MemoryBoard1.Location = New System.Drawing.Point(0, 88)
        Me.MemoryBoard1.Name = "MemoryBoard1"
        Me.MemoryBoard1.Size = New System.Drawing.Size(660, 384)
        Me.MemoryBoard1.TabIndex = 25
        '
        'PMPlayer2Turn
        '
        Me.PMPlayer2Turn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PMPlayer2Turn.Location = New System.Drawing.Point(360, 536)
        Me.PMPlayer2Turn.Name = "PMPlayer2Turn"
        Me.PMPlayer2Turn.Size = New System.Drawing.Size(64, 50)
        Me.PMPlayer2Turn.TabIndex = 24
        Me.PMPlayer2Turn.TabStop = False
        '
        'PMPlayer1Turn
        '
        Me.PMPlayer1Turn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PMPlayer1Turn.Location = New System.Drawing.Point(32, 536)
        Me.PMPlayer1Turn.Name = "PMPlayer1Turn"
        Me.PMPlayer1Turn.Size = New System.Drawing.Size(64, 50)
        Me.PMPlayer1Turn.TabIndex = 23
        Me.PMPlayer1Turn.TabStop = False
        '
        'LUserMsgs
        '
        Me.LUserMsgs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LUserMsgs.Font = New System.Drawing.Font("Rod Transparent", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LUserMsgs.ForeColor = System.Drawing.Color.White
        Me.LUserMsgs.Location = New System.Drawing.Point(0, 475)
        Me.LUserMsgs.Name = "LUserMsgs"
        Me.LUserMsgs.Size = New System.Drawing.Size(660, 48)
        Me.LUserMsgs.TabIndex = 22
        Me.LUserMsgs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(700, 536)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(129, 67)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 21
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(700, 416)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(154, 41)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'PBName
        '
        Me.PBName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBName.Image = CType(resources.GetObject("PBName.Image"), System.Drawing.Image)
        Me.PBName.Location = New System.Drawing.Point(700, 376)
        Me.PBName.Name = "PBName"
        Me.PBName.Size = New System.Drawing.Size(77, 36)
        Me.PBName.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PBName.TabIndex = 19
        Me.PBName.TabStop = False
        '
        'PBPlayer2
        '
        Me.PBPlayer2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PBPlayer2.Location = New System.Drawing.Point(432, 539)
        Me.PBPlayer2.Name = "PBPlayer2"
        Me.PBPlayer2.Size = New System.Drawing.Size(152, 48)
        Me.PBPlayer2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBPlayer2.TabIndex = 18
        Me.PBPlayer2.TabStop = False
        '
        'PBPlayer1
        '
        Me.PBPlayer1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PBPlayer1.Location = New System.Drawing.Point(104, 539)
        Me.PBPlayer1.Name = "PBPlayer1"
        Me.PBPlayer1.Size = New System.Drawing.Size(152, 48)
        Me.PBPlayer1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBPlayer1.TabIndex = 17
        Me.PBPlayer1.TabStop = False
        '
        'PBDownBorder
        '
        Me.PBDownBorder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBDownBorder.Image = CType(resources.GetObject("PBDownBorder.Image"), System.Drawing.Image)
        Me.PBDownBorder.Location = New System.Drawing.Point(676, 352)
        Me.PBDownBorder.Name = "PBDownBorder"
        Me.PBDownBorder.Size = New System.Drawing.Size(336, 16)
        Me.PBDownBorder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBDownBorder.TabIndex = 16
        Me.PBDownBorder.TabStop = False
        '
        'PBTopBorder
        '
        Me.PBTopBorder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBTopBorder.Image = CType(resources.GetObject("PBTopBorder.Image"), System.Drawing.Image)
        Me.PBTopBorder.Location = New System.Drawing.Point(676, 0)
        Me.PBTopBorder.Name = "PBTopBorder"
        Me.PBTopBorder.Size = New System.Drawing.Size(336, 16)
        Me.PBTopBorder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBTopBorder.TabIndex = 15
        Me.PBTopBorder.TabStop = False
        '
        'LPlayer2Score
        '
        Me.LPlayer2Score.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LPlayer2Score.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.LPlayer2Score.ForeColor = System.Drawing.Color.White
        Me.LPlayer2Score.Location = New System.Drawing.Point(584, 539)
        Me.LPlayer2Score.Name = "LPlayer2Score"
        Me.LPlayer2Score.Size = New System.Drawing.Size(72, 48)
        Me.LPlayer2Score.TabIndex = 13
        Me.LPlayer2Score.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LPlayer1Score
        '
        Me.LPlayer1Score.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LPlayer1Score.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPlayer1Score.ForeColor = System.Drawing.Color.White
        Me.LPlayer1Score.Location = New System.Drawing.Point(256, 539)
        Me.LPlayer1Score.Name = "LPlayer1Score"
        Me.LPlayer1Score.Size = New System.Drawing.Size(64, 48)
        Me.LPlayer1Score.TabIndex = 11
        Me.LPlayer1Score.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LDescription
        '
        Me.LDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LDescription.Font = New System.Drawing.Font("Rod Transparent", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LDescription.ForeColor = System.Drawing.Color.White
        Me.LDescription.Location = New System.Drawing.Point(700, 464)
        Me.LDescription.Name = "LDescription"
        Me.LDescription.Size = New System.Drawing.Size(320, 56)
        Me.LDescription.TabIndex = 8
        '
        'LName
        '
        Me.LName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LName.Font = New System.Drawing.Font("Rod Transparent", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LName.ForeColor = System.Drawing.Color.White
        Me.LName.Location = New System.Drawing.Point(780, 376)
        Me.LName.Name = "LName"
        Me.LName.Size = New System.Drawing.Size(240, 40)
        Me.LName.TabIndex = 6
        '
        'LMistakes
        '
        Me.LMistakes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LMistakes.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.LMistakes.ForeColor = System.Drawing.Color.White
        Me.LMistakes.Location = New System.Drawing.Point(828, 536)
        Me.LMistakes.Name = "LMistakes"
        Me.LMistakes.Size = New System.Drawing.Size(80, 64)
        Me.LMistakes.TabIndex = 4
        Me.LMistakes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FMemoryMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1028, 617)
        Me.Controls.Add(Me.PMonitor)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(1080, 576)
        Me.Name = "FMemoryMain"
        Me.Text = "Memory"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PMonitor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
