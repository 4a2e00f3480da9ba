' Lays out the shuffled card data as a grid of Card controls, runs the two-pick turns of a memory
' game and keeps a score for each player. A Card's Click lands in itemSelected, which reports each
' pick through cardSelected, compares the two picks' IDs, scores or turns them back, checks for
' the end and then calls nextTurn, which hands control to the next IMemoryPlayer's yourTurn. A
' computer player picks by calling selectCard on cards, so its turn re-enters itemSelected and
' nextTurn from inside yourTurn. Call init before addPlayer, because init's reset clears the
' player list, and then call startGame.
Imports System.ComponentModel
Imports sydevik.memoryLib
Imports sydevik.bSound

Partial Public Class memoryBoard

#Region "init and displays"

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows.Forms Form Designer.
        InitializeComponent()
    End Sub

#End Region

    Protected m_cardDataItems As ArrayList
    ''' <summary>
    ''' Counts matched cards, two per match, and is compared with the card count to end the game.
    ''' </summary>
    Protected m_solved As Integer
    Protected m_selected1 As Card = Nothing
    Protected m_gameOver As Boolean
    Protected m_options As gameOptions
    Protected Const ITEM_SPACE As Integer = 20

    Protected m_players As ArrayList = New ArrayList()
    ''' <summary>
    ''' Index into m_players of the player whose turn it is; it stays -1 until the first nextTurn
    ''' moves it to 0.
    ''' </summary>
    Protected m_turn As Integer = -1
    ''' <summary>
    ''' Kept parallel to m_players by index, each entry counting the cards that player matched.
    ''' </summary>
    Protected m_playerSolved As ArrayList = New ArrayList() 'holds how many question each player has answers

#Region "events"

    ''' <summary>
    ''' cardNum is 1 for the first pick of a turn, 2 for the second and -1 for clicks after the game
    ''' is over.
    ''' </summary>
    Public Delegate Sub cardSelectedEventHandler(ByVal card As Card, ByVal cardNum As Integer)
    Public Event cardSelected As cardSelectedEventHandler

    Public Delegate Sub turnNotificationEventHandler(ByVal turnOf As String)
    Public Event turnNotification As turnNotificationEventHandler

    Public Delegate Sub scoreUpdatedEventHandler(ByVal playerNum As Integer, ByVal playerName As String, ByVal score As Integer)
    Public Event scoreUpdated As scoreUpdatedEventHandler

#End Region

#Region "init"

    ''' <summary>
    ''' Leaves the board disabled, so no card can be clicked until startGame enables it.
    ''' </summary>
    Public Sub init(ByVal data As ArrayList, ByVal options As gameOptions)
        m_options = options
        m_cardDataItems = data
        reset()

        'turn is off initially, and will be turned on by the game
        Me.Enabled = False
    End Sub

    Public ReadOnly Property hasCards() As Boolean
        Get
            Return m_cardDataItems IsNot Nothing
        End Get
    End Property

    Public Sub addPlayer(ByVal player As IMemoryPlayer)
        m_players.Add(player)
        m_playerSolved.Add(0)
    End Sub

    ''' <summary>
    ''' Publishes every player's starting score before the first turn; nextTurn(False) always
    ''' advances m_turn, here from -1 to player 0.
    ''' </summary>
    Public Sub startGame()
        For i As Integer = 0 To m_playerSolved.Count - 1
            RaiseEvent scoreUpdated(i, CType(m_players(i), IMemoryPlayer).name, CInt(m_playerSolved(i)))
        Next
        'start game. first player's turn
        Me.Enabled = True
        nextTurn(False)
    End Sub

#End Region

#Region "players turns"

    'set onlyNonRevealed=true to get only those cards that were not revealed
    Default Public ReadOnly Property cards(ByVal onlyNonRevealed As Boolean) As Card()
        Get
            Dim li As ArrayList = New ArrayList()
            For Each c As Card In Controls
                ' AndAlso binds tighter than OrElse, so with True a card is kept only if it is
                ' neither revealed nor checked; matched cards stay checked and are left out too.
                If Not onlyNonRevealed OrElse Not c.revealed AndAlso Not c.Checked Then
                    li.Add(c)
                End If
            Next

            Return CType(li.ToArray(GetType(Card)), Card())
        End Get
    End Property

    'generic fisher-yates shuffle algorithm. Similar to visual cards shuffle (in theory)
    Protected Shared Sub shuffle(ByVal arr As ArrayList)
        Dim r As Random = New Random()
        ' Next(i, Count) returns i to Count - 1, so each slot may keep its own item; for 4 items
        ' the swaps run for i = 0, 1 and 2.
        For i As Integer = 0 To arr.Count - 2
            swap(arr, i, r.Next(i, arr.Count))
        Next
    End Sub

    Protected Shared Sub swap(ByVal arr As ArrayList, ByVal left As Integer, ByVal right As Integer)
        Dim tmp As Object = arr(left)
        arr(left) = arr(right)
        arr(right) = tmp
    End Sub

    Public Sub reset()
        clear()
        m_turn = -1
        m_selected1 = Nothing
        shuffle(m_cardDataItems)
        m_solved = 0
        For Each i As Integer In m_playerSolved
            i = 0
        Next
        m_gameOver = False

        ' Example: 16 cards on a 500 by 500 board give 4 per line and 4 lines, so w = floor((500 -
        ' 5*20) / 4) = 100 and h = 100, which the ratio check then cuts to CInt(100 / 1.4) = 71.
        Dim itemsPerGrid As Integer = itemsPerLine(m_cardDataItems.Count)
        Dim linesPerGrid As Integer = m_cardDataItems.Count \ itemsPerGrid

        Dim gridWidth As Integer = Me.Width
        Dim gridHeight As Integer = Me.Height

        'how wide and how long every item
        Dim w As Integer = CInt(System.Math.Floor((gridWidth - (itemsPerGrid + 1) * ITEM_SPACE) / itemsPerGrid))
        Dim h As Integer = CInt(System.Math.Floor((gridHeight - (linesPerGrid + 1) * ITEM_SPACE) / linesPerGrid))

        'adjust acording to a 1:1.4 ratio
        If h > w / 1.4 Then
            h = CInt(w / 1.4)
        End If

        Dim x As Integer = ITEM_SPACE
        Dim y As Integer = ITEM_SPACE

        For cardNum As Integer = 0 To m_cardDataItems.Count - 1
            Dim crd As Card = New Card(CType(m_cardDataItems(cardNum), cardData), w, h)

            ' Card 0 sits at (ITEM_SPACE, ITEM_SPACE); each later card moves right by its width
            ' plus the gap, and every itemsPerGrid-th card starts a new row at the left edge.
            If cardNum <> 0 Then
                If cardNum Mod itemsPerGrid = 0 Then
                    'new line
                    y += crd.Height + ITEM_SPACE
                    x = ITEM_SPACE
                Else
                    x += crd.Width + ITEM_SPACE
                End If
            End If
            crd.Location = New System.Drawing.Point(x, y)
            AddHandler crd.Click, AddressOf itemSelected

            Controls.Add(crd)
        Next
    End Sub

    ''' <summary>
    ''' Uses the same size formula as reset but without the 1:1.4 cap, and leaves card locations as
    ''' they are.
    ''' </summary>
    Protected Sub resizeCards(ByVal cardsPerLine As Integer, ByVal numOfLines As Integer)

        Dim gridWidth As Integer = Me.Width
        Dim gridHeight As Integer = Me.Height

        Dim w As Integer = CInt(System.Math.Floor((gridWidth - (cardsPerLine + 1) * ITEM_SPACE) / cardsPerLine))
        Dim h As Integer = CInt(System.Math.Floor((gridHeight - (numOfLines + 1) * ITEM_SPACE) / numOfLines))

        For Each crd As Card In Controls
            crd.Size = New System.Drawing.Size(w, h)
        Next
    End Sub

    ''' <summary>
    ''' Card counts not listed fall back to 6 per line.
    ''' </summary>
    Protected Function itemsPerLine(ByVal totalNum As Integer) As Integer
        Dim i As Integer = 6
        Select Case totalNum
            Case 4
                i = 2
            Case 6
                i = 3
            Case 8, 12, 16
                i = 4
            Case 10, 20
                i = 5
            Case 18, 24, 30, 36
                i = 6
            Case 14, 28, 42
                i = 7
            Case 32, 40, 48, 56, 64
                i = 8
        End Select
        Return i
    End Function

    Public Sub selectCard(ByVal gameCard As Card)
        itemSelected(gameCard, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' A card reaches here only after Card.OnClick has let the click through, and by then the
    ''' CheckBox click has already checked it.
    ''' </summary>
    Protected Sub itemSelected(ByVal sender As Object, ByVal e As EventArgs)
        sound.PlaySound("sound\\matchithit2.wav", False, False)
        If m_players.Count <= 0 Then
            Return
        End If
        If m_gameOver Then
            RaiseEvent cardSelected(CType(sender, Card), -1)
        Else
            Dim madeAMatch As Boolean = False
            If m_selected1 Is Nothing Then
                m_selected1 = CType(sender, Card)
                RaiseEvent cardSelected(m_selected1, 1)
            Else
                ' Raised before the comparison and before a mismatch is turned back, so a listener
                ' such as the computer player sees both cards of every pick.
                RaiseEvent cardSelected(CType(sender, Card), 2)
                If m_selected1.getData().ID <> CType(sender, Card).getData().ID Then
                    ' Sleeps on the UI thread, so the mismatched pair stays face up for a second
                    ' before being unchecked.
                    System.Threading.Thread.Sleep(1000)

                    m_selected1.Checked = False
                    CType(sender, Card).Checked = False
                Else
                    sound.PlaySound("sound\\wohoo.wav", False, False)
                    madeAMatch = True
                    m_solved += 2
                    ' Matched cards stay checked and are disabled, so they are never clicked again
                    ' and cards(True) skips them.
                    m_playerSolved(m_turn) = CInt(m_playerSolved(m_turn)) + 2
                    RaiseEvent scoreUpdated(m_turn, CType(m_players(m_turn), IMemoryPlayer).name, CInt(m_playerSolved(m_turn)))

                    'disable both solved cards
                    m_selected1.Enabled = False
                    CType(sender, Card).Enabled = False
                End If

                m_selected1 = Nothing

                checkWinningCondition()

                If Not m_gameOver Then
                    ' Called from within this handler, so when the next player is the computer its
                    ' whole turn runs before this call returns.
                    nextTurn(madeAMatch)
                End If
            End If
        End If
    End Sub

    Protected Sub nextTurn(ByVal madeAMatch As Boolean)
        ' The turn stays with the same player only when a match was made and m_winnersTurn is on;
        ' with two players and no match, m_turn goes 0, 1, 0.
        If Not madeAMatch OrElse Not m_options.m_winnersTurn Then
            m_turn += 1
            m_turn = m_turn Mod m_players.Count
        End If
        Dim player As IMemoryPlayer = CType(m_players(m_turn), IMemoryPlayer)
        If Not player.isHuman() Then
            Me.Cursor = Cursors.WaitCursor
        End If
        RaiseEvent turnNotification(player.name)
        player.yourTurn()
        Me.Cursor = Cursors.Default
    End Sub

    Protected Function humanPlayerTurn() As Boolean
        ' False before the first turn and during a computer player's turn.
        If m_turn = -1 OrElse Not CType(m_players(m_turn), IMemoryPlayer).isHuman() Then
            Return False
        End If
        Return True
    End Function

    Protected Sub checkWinningCondition()
        If m_solved = m_cardDataItems.Count Then
            Dim i As Integer
            Dim max As Integer = -1
            Dim index As Integer = 0

            ' Strict > gives ties to the lower index: scores of 8 and 8 name player 0 the winner.
            For i = 0 To m_playerSolved.Count - 1
                If CInt(m_playerSolved(i)) > max Then
                    max = CInt(m_playerSolved(i))
                    index = i
                End If
            Next

            sound.PlaySound("sound\\matchitwin.wav", False, False)
            MsgBox("The winner is " & CType(m_players(index), IMemoryPlayer).name)

            RaiseEvent turnNotification("game over")
            m_gameOver = True
            revealAll()
        End If
    End Sub

    ''' <summary>
    ''' Enables, reveals and unlocks every card, so Card.OnClick lets clicks through and OnPaint
    ''' shows each face; itemSelected then only raises cardSelected with -1.
    ''' </summary>
    Protected Sub revealAll()
        For Each crd As Control In Controls
            crd.Enabled = True
            CType(crd, Card).revealed = True
            CType(crd, Card).m_unlocked = True
        Next
    End Sub

    ''' <summary>
    ''' Clears the player lists too, so players must be added again after every reset. Controls are
    ''' copied into a new list before disposing, since disposing a card removes it from the live
    ''' collection being looped over.
    ''' </summary>
    Protected Sub clear()
        m_players.Clear()
        m_playerSolved.Clear()
        ' The last game's cards are disposed, so their window handles and handlers go with them.
        For Each crd As Control In New ArrayList(Controls)
            crd.Dispose()
        Next
        Controls.Clear()
    End Sub

#End Region

#Region "utility"

    Public Shared Function isValid(ByVal data As ArrayList) As Boolean
        ' Works on a clone so the caller's list is not emptied; each pass removes the first item
        ' and one later item that IndexOf finds equal to it.
        data = CType(data.Clone(), ArrayList)
        If data.Count Mod 2 <> 0 Then
            Return False
        End If
        While data.Count > 0
            Dim rmCard As cardData = CType(data(0), cardData)
            Dim i As Integer = data.IndexOf(rmCard, 1)
            If i = -1 Then
                Return False
            End If
            ' The later index is removed first, since removing index 0 first would shift it down
            ' by one; [A, B, A, B] goes to [B, B] and then to empty, giving True.
            data.RemoveAt(i)
            data.RemoveAt(0)
        End While
        Return True
    End Function

#End Region

#Region "background image"

    'borders
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        'draw boerder
        Static topStrip As System.Drawing.Image = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("sydevik.memolefttop.gif"))
        ' Static locals in an instance method keep one copy per board, so each strip is loaded
        ' from the resources once rather than on every paint.
        Static bottomStrip As System.Drawing.Image = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("sydevik.memoleftdown.gif"))
        'draw decoration on side of every card
        For Each crd As Control In Controls
            Dim x As Integer = crd.Left
            Dim y As Integer = crd.Top
            ' Each strip is stretched to the card's width, the top one ending at the card's top
            ' edge and the bottom one starting at its bottom edge.
            e.Graphics.DrawImage(topStrip, x, y - topStrip.Height, crd.Width, topStrip.Height)
            e.Graphics.DrawImage(bottomStrip, x, y + crd.Height, crd.Width, bottomStrip.Height)
        Next
    End Sub

#End Region

End Class
