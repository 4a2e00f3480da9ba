Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary
Imports sydevik
Imports sydevik.gameBuilder
Imports sydevik.memoryLib
''' <summary>
''' The main game window loads a card deck, keeps the game options, starts a game with one human,
''' two humans, or a human against the computer, and redraws scores, turn and selected card as the
''' board reports them. On Load it subscribes to the board's cardSelected, turnNotification and
''' scoreUpdated events and to m_AIStats' mistake count, joins m_AIStats to the board and hands the
''' board to m_AIPlayer. Every start path checks canStartGame, clears the player panels through
''' newGame, resets board and stats, adds players and only then calls startGame. m_options is read
''' on Load, passed to the board with each opened deck, and written back when the options dialog is
''' confirmed.
''' </summary>
Public Class FMemoryMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Joined to the board on Load but never added as a player here; only its mistake count reaches
    ''' the form, through mistakesUpdated into LMistakes.
    ''' </summary>
    Protected m_AIStats As New memoryAI
    ''' <summary>
    ''' The computer opponent, reused across games: each computer game sets its level before adding
    ''' it, and its name selects the computer picture in setPlayerName.
    ''' </summary>
    Protected m_AIPlayer As New memoryAI
    ''' <summary>
    ''' Filled on Load from gameoptions.txt, or with defaults when that file is absent, and handed
    ''' to the board each time a deck is opened.
    ''' </summary>
    Protected m_options As gameOptions
    ''' <summary>
    ''' Image placed beside the player whose turn it is; solitaire sets it to Nothing, so no
    ''' indicator shows there.
    ''' </summary>
    Protected m_turnIndicator As Image

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Public Overloads Function makeTB() As Boolean
        Return False
    End Function

    Private Sub MIOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIOpen.Click

        If (Me.OpenFileDialog.InitialDirectory = "") Then
            Me.OpenFileDialog.InitialDirectory = Environment.CurrentDirectory & "\decks"
        End If

        If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
            OpenFileDialog.InitialDirectory = Path.GetDirectoryName(OpenFileDialog.FileName)
            Dim data As cardDataCollection = Nothing
            Using aStream As Stream = OpenFileDialog.OpenFile()
                Dim formatter As BinaryFormatter = New BinaryFormatter
                ' A deck file may come from anywhere: only a card deck's own types are read from it.
                formatter.Binder = New deckBinder
                Try
                    data = TryCast(formatter.Deserialize(aStream), cardDataCollection)
                Catch ex As System.Runtime.Serialization.SerializationException
                    ' data stays Nothing: the file is no card deck, and is reported as not valid
                End Try
            End Using

            ' A file that fails to deserialize, one holding another type (TryCast gives Nothing)
            ' and a deck the board rejects all reach the same error, and the board keeps its
            ' previous cards.
            If (data IsNot Nothing AndAlso memoryBoard.isValid(data.items)) Then
                MemoryBoard1.init(data.items, m_options)
                LName.Text = data.name
                LDescription.Text = data.description
            Else
                MsgBox("Error: data not valid", MsgBoxStyle.Critical)
            End If

            ' Shown whenever a file was picked, whether or not it loaded.
            LUserMsgs.Text = "Select 'Start Game' to begin a new game"
        End If


    End Sub

    Private Sub FMemoryMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler MemoryBoard1.cardSelected, AddressOf Me.cardSelected
        AddHandler MemoryBoard1.turnNotification, AddressOf Me.turnNotification
        AddHandler MemoryBoard1.scoreUpdated, AddressOf Me.scoreUpdated
        AddHandler m_AIStats.mistakesObservedUpdated, AddressOf Me.mistakesUpdated

        m_AIStats.join(MemoryBoard1)
        m_AIPlayer.setBoard(MemoryBoard1)

        ' A relative path, so options are read from and saved to the current directory.
        If (File.Exists("gameoptions.txt")) Then
            Dim aStream As Stream = File.Open("gameoptions.txt", FileMode.Open)
            Dim formatter As System.Xml.Serialization.XmlSerializer _
            = New System.Xml.Serialization.XmlSerializer(GetType(gameOptions))
            m_options = CType(formatter.Deserialize(aStream), gameOptions)
            aStream.Close()
        Else
            m_options = New gameOptions
        End If

        bSound.sound.PlaySound("sound\\matchitstartup3.wav", False, False)
    End Sub

    Protected Sub turnNotification(ByVal turnOf As String)
        ' "game over" is a marker sent by the board; any other value is a player name, and every
        ' name except "Player 1", the computer's included, lights the second indicator.
        If (turnOf = "game over") Then
            LUserMsgs.Text = "Game Over, click on any card to see picture..."
        Else
            LUserMsgs.Text = turnOf & " Make your move..."

            If (turnOf = "Player 1") Then
                PMPlayer1Turn.Image = m_turnIndicator
                PMPlayer2Turn.Image = Nothing
            Else
                PMPlayer2Turn.Image = m_turnIndicator
                ' Update repaints at once, because the computer may take its turn before the
                ' message loop would redraw.
                PMPlayer2Turn.Update()
                PMPlayer1Turn.Image = Nothing
                PMPlayer1Turn.Update()
            End If
        End If

        LUserMsgs.Refresh()
    End Sub

    Protected Sub scoreUpdated(ByVal playerNum As Integer, ByVal playerName As String, ByVal score As Integer)
        Dim scoreLabel As Label
        Dim pb As PictureBox

        ' playerNum is zero-based: 0 is the first panel and 1 the second.
        Select Case playerNum
            Case 0
                scoreLabel = LPlayer1Score
                pb = PBPlayer1

            Case 1
                scoreLabel = LPlayer2Score
                pb = PBPlayer2
        End Select

        ' The picture is set before the score so both panels show who holds the score.
        setPlayerName(pb, playerName)

        scoreLabel.Text = score.ToString
        pb.Update()
        scoreLabel.Update()
    End Sub

    Protected Sub setPlayerName(ByVal pb As PictureBox, ByVal name As String)
        ' Select Case takes the first match, so the computer's name is tested before the human
        ' names; a Static picture loads from the embedded resources once per form instance and is
        ' reused in both panels.
        If (Not CType(pb.Tag, String) = name) Then
            Select Case name
                Case m_AIPlayer.name
                    Static comp As Image = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("sydevik.memocomputa.gif"))
                    pb.Image = comp
                Case "Player 1"
                    Static p1 As Image = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("sydevik.memoplay1.gif"))
                    pb.Image = p1
                Case "Player 2"
                    Static p2 As Image = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("sydevik.memoplay2.gif"))
                    pb.Image = p2
            End Select
        End If
    End Sub

    Protected Sub mistakesUpdated(ByVal mistakes As Integer)
        LMistakes.Text = mistakes.ToString
    End Sub

    Protected Sub cardSelected(ByVal c As Card, ByVal cardNumber As Integer)
        ' Cards that are not pictures clear the preview and show text instead.
        If (c.getData.cardType = memoryLib.cardData.e_cardType.Picture) Then
            ' Under Mono (libgdiplus) an AutoSize PictureBox draws only an image copied in memory.
            PBSelectedCard.Image = New Bitmap(CType(c.getData(), cardDataPicture).image)
            ' Mono keeps the right edge of an auto-sized box anchored right; the bars keep their left.
            PBSelectedCard.Left = PBTopBorder.Left

            ' The bottom bar moves under the new image and both bars take its width, so the frame
            ' follows each card's size.
            PBDownBorder.Location = New Point(PBDownBorder.Location.X, PBSelectedCard.Bottom)
            PBDownBorder.Width = PBSelectedCard.Width

            PBTopBorder.Width = PBSelectedCard.Width

            PBSelectedCard.Update()
            PBDownBorder.Update()
            PBTopBorder.Update()
            ' The board and the computer may sleep next; a round trip to the X server sends this drawing.
            Dim flushed As Point = MousePosition
        Else
            PBSelectedCard.Image = Nothing
            PBSelectedCard.Text = "NO PIC"
        End If
    End Sub

    Private Sub MIExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIExit.Click
        Application.Exit()
    End Sub

    Private Sub MIAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIAbout.Click
        Dim about As New FAbout()
        about.ShowDialog()
    End Sub

    ''' <summary>
    ''' hasCards stays false until a valid deck has been opened, so every game mode needs a deck
    ''' first.
    ''' </summary>
    Protected Function canStartGame() As Boolean
        If (MemoryBoard1.hasCards) Then
            Return True
        Else
            MsgBox("Please load a card deck to play with." & vbCrLf & _
                    "Go to File->Open and select the .mem file to load.", MsgBoxStyle.Information)
            Return False
        End If
    End Function

    Private Sub MIHvsH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIHvsH.Click
        If (canStartGame()) Then
            ' Two humans use the animated coin as turn indicator; the computer game uses the still
            ' one.
            m_turnIndicator = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("sydevik.memocoin_anim.gif"))
            newGame()
            MemoryBoard1.reset()
            m_AIStats.reset()
            MemoryBoard1.addPlayer(New HumanPlayer("Player 1"))
            MemoryBoard1.addPlayer(New HumanPlayer("Player 2"))
            MemoryBoard1.startGame()
        End If
    End Sub

    ''' <summary>
    ''' One human player only; with no indicator image, turnNotification just clears the second turn
    ''' box.
    ''' </summary>
    Private Sub MISoliter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MISoliter.Click
        If (canStartGame()) Then
            m_turnIndicator = Nothing
            newGame()
            MemoryBoard1.reset()
            m_AIStats.reset()
            MemoryBoard1.addPlayer(New HumanPlayer("Player 1"))
            MemoryBoard1.startGame()
        End If
    End Sub

    ''' <summary>
    ''' computerLevel comes from memoryAI.e_level; the level is set before the computer is added, so
    ''' the game starts with it.
    ''' </summary>
    Protected Sub humanVsComputerPlay(ByVal computerLevel As Integer)
        If (canStartGame()) Then
            m_turnIndicator = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("sydevik.memocoin.gif"))
            newGame()
            MemoryBoard1.reset()
            m_AIStats.reset()
            m_AIPlayer.setLevel(computerLevel)
            MemoryBoard1.addPlayer(New HumanPlayer("Player 1"))
            MemoryBoard1.addPlayer(m_AIPlayer)
            MemoryBoard1.startGame()
        End If
    End Sub

    Private Sub MIEasy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEasy.Click
        humanVsComputerPlay(memoryAI.e_level.easy)
    End Sub

    Private Sub MIHard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIHard.Click
        humanVsComputerPlay(memoryAI.e_level.hard)
    End Sub

    Private Sub MIImpossible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIImpossible.Click
        humanVsComputerPlay(memoryAI.e_level.impossible)
    End Sub

    Protected Sub newGame()
        PBPlayer1.Image = Nothing
        LPlayer1Score.Text = ""
        PBPlayer2.Image = Nothing
        LPlayer2Score.Text = ""
        ' Reset in every mode, even when the computer does not play, so no memory of a previous
        ' game remains.
        m_AIPlayer.reset()
    End Sub

    ''' <summary>
    ''' Cancel leaves the file untouched; on OK, FileMode.Create overwrites any earlier options file
    ''' with m_options as it now stands.
    ''' </summary>
    Private Sub MIOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIOptions.Click
        Dim fOptions As New FOptions
        fOptions.init(m_options)
        If (fOptions.ShowDialog() = DialogResult.OK) Then
            'options were changed - save file
            Dim aStream As Stream = File.Open("gameoptions.txt", FileMode.Create)
            'Just write it as xml
            Dim formatter As System.Xml.Serialization.XmlSerializer _
            = New System.Xml.Serialization.XmlSerializer(GetType(gameOptions))
            formatter.Serialize(aStream, m_options)
            aStream.Close()
        End If
    End Sub

    Private Sub MIBuildCardDeck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIBuildCardDeck.Click
        ' The deck builder opens only when isRegistered returns an empty string; any other value
        ' shows the registration message instead.
        If (m_registerationMng.isRegistered = "") Then
            Dim gameBuilder As New sydevik.gameBuilder.gameBuilder
            gameBuilder.ShowDialog(Me)
        Else
            Dim msg As String = "This feature enables you to make your own deck of cards (mem files) using any set of pictures you have on your computer." & vbCrLf & _
                         "to enable this feature, please register your copy at http://www.cardgames.example/matchitmaster%3Amemorygame"
            MsgBox(msg, MsgBoxStyle.Critical)
        End If
    End Sub


    Protected m_registerationMng As RegistrationMng
    ''' <summary>
    ''' The only constructor that sets m_registerationMng, which MIBuildCardDeck_Click and
    ''' MIRegister_Click both use; after the parameterless New it stays Nothing.
    ''' </summary>
    Public Sub New(ByVal _registerationMng As RegistrationMng)
        Me.New()
        m_registerationMng = _registerationMng
    End Sub

    Private Sub MIRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIRegister.Click
        Dim reg As New FRegister
        reg.init(m_registerationMng)
        reg.ShowDialog(Me)
    End Sub

    Private Sub MIDLCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIDLCards.Click
        ' Process.Start with an address opens it in the system's default browser.
        Process.Start("http://www.cardgames.example/carddecks")
    End Sub

End Class
