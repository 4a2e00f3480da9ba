Imports sydevik.memory
Imports sydevik.memoryLib

Public Class playTests

    ''' <summary>
    ''' Subclassed to reach memoryBoard's protected shared shuffle.
    ''' </summary>
    Protected Class shuffledBoard
        Inherits memoryBoard

        ''' <summary>
        ''' Where the last of four cards lands, over many shuffles.
        ''' </summary>
        Public Shared Function lastCardPlaces() As HashSet(Of Integer)
            Dim places As New HashSet(Of Integer)()
            For i As Integer = 1 To 100
                Dim cards As New ArrayList({1, 2, 3, 4})
                ' shuffle reorders the list in place; the index where 4 ends up, from 0 to 3, is
                ' recorded.
                shuffle(cards)
                places.Add(cards.IndexOf(4))
                Threading.Thread.Sleep(2)
            Next
            Return places
        End Function
    End Class

    ''' <summary>
    ''' Not a card: notes whether opening a deck made one.
    ''' </summary>
    <Serializable>
    Protected Class notACard
        ''' <summary>
        ''' Set only by the OnDeserialized callback, so it becomes True only if a formatter built a
        ''' notACard.
        ''' </summary>
        Public Shared made As Boolean

        <Runtime.Serialization.OnDeserialized>
        Protected Sub read(ByVal context As Runtime.Serialization.StreamingContext)
            made = True
        End Sub
    End Class

    <Fact>
    Public Sub OnlyDecksOfPairsAreValid()
        ' Cards are matched by ID in any order: 1, 2, 2, 1 passes, and so do four 1s, which form
        ' two pairs with one ID. Three cards fail, and so do three 1s with a single 2.
        Assert.True(memoryBoard.isValid(testedMain.deck(1, 2, 2, 1)))
        Assert.True(memoryBoard.isValid(testedMain.deck(1, 1, 1, 1)))
        Assert.False(memoryBoard.isValid(testedMain.deck(1, 2, 1)))
        Assert.False(memoryBoard.isValid(testedMain.deck(1, 1, 1, 2)))
    End Sub

    <Fact>
    Public Sub TheShuffleCanPutAnyCardAnywhere()
        ' Every place from 0 to 3 must turn up across the 100 shuffles.
        Assert.Equal(4, shuffledBoard.lastCardPlaces().Count)
    End Sub

    <Fact>
    Public Sub OnlyAValidDeckCanBePlayed()
        Using main As New testedMain()
            Using answer As New dialogAnswer("")
                main.MISoliter.PerformClick()
                ' With no deck opened, MISoliter brings up one window instead of starting a game.
                Assert.Equal(1, answer.answered.Count)
            End Using
            ' Two windows come up: the open dialog and then a second one, because one card per ID
            ' makes no pairs.
            Assert.Equal(2, main.openDeck(testedMain.deck(1, 2)).answered.Count)
            ' deckBinder's list holds no nested test type, so reading this deck throws before any
            ' notACard exists. Its callback never runs, and a second window follows.
            Assert.Equal(2, main.openDeck(New ArrayList({New notACard()})).answered.Count)
            Assert.False(notACard.made)
            Assert.False(main.MemoryBoard1.hasCards)
            ' A valid deck needs only the open dialog; the window then shows the deck's name and
            ' description and four cards.
            Assert.Equal(1, main.openDeck(testedMain.deck(1, 2, 1, 2)).answered.Count)
            Assert.Equal("test deck", main.LName.Text)
            Assert.Equal("for the tests", main.LDescription.Text)
            Assert.Equal("Select 'Start Game' to begin a new game", main.LUserMsgs.Text)
            Assert.Equal(4, main.MemoryBoard1(False).Length)
        End Using
    End Sub

    <Fact>
    Public Sub ASolitaryGameIsPlayedToTheEnd()
        Using main As New testedMain()
            Dim cards As ArrayList = testedMain.deck(0, 1, 0, 1)
            ' Pair 0 is made of two 6 by 5 pictures, and selecting one shows that size in
            ' PBSelectedCard.
            cards(0) = New cardDataPicture(0, New Bitmap(6, 5))
            cards(2) = New cardDataPicture(0, New Bitmap(6, 5))
            main.openDeck(cards)
            main.MISoliter.PerformClick()
            Assert.Equal("Player 1 Make your move...", main.LUserMsgs.Text)
            main.cardsOf(0)(0).selectCard()
            Assert.Equal(New Size(6, 5), main.PBSelectedCard.Image.Size)
            main.cardsOf(0)(1).selectCard()
            ' A found pair adds 2 to the score, one per card.
            Assert.Equal("2", main.LPlayer1Score.Text)
            Using answer As New dialogAnswer("")
                main.cardsOf(1)(0).selectCard()
                main.cardsOf(1)(1).selectCard()
                ' Finding the last pair ends the game and brings up one window, which the answer
                ' closes.
                Assert.Equal(1, answer.answered.Count)
            End Using
            Assert.Equal("4", main.LPlayer1Score.Text)
            Assert.StartsWith("Game Over", main.LUserMsgs.Text)
            Assert.All(main.MemoryBoard1(False), Sub(c) Assert.True(c.revealed AndAlso c.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub TheTurnPassesUnlessTheWinnerKeepsIt()
        Using main As New testedMain()
            main.openDeck(testedMain.deck(0, 1, 2, 0, 1, 2))
            main.MIHvsH.PerformClick()
            main.cardsOf(0)(0).selectCard()
            ' These two cards come from different pairs, so the turn passes to player 2 and the
            ' first card is turned back down.
            main.cardsOf(1)(0).selectCard()
            Assert.Equal("Player 2 Make your move...", main.LUserMsgs.Text)
            Assert.False(main.cardsOf(0)(0).Checked)
            main.cardsOf(0)(0).selectCard()
            main.cardsOf(0)(1).selectCard()
            ' Player 2 found pair 0 and scores 2, yet the turn still passes because m_winnersTurn
            ' is off.
            Assert.Equal("Player 1 Make your move...", main.LUserMsgs.Text)
            Assert.Equal("2", main.LPlayer2Score.Text)
            ' Set straight on the shared options, the flag applies from the next pair on: player 1
            ' finds pair 1 and keeps the turn.
            main.options.m_winnersTurn = True
            main.cardsOf(1)(0).selectCard()
            main.cardsOf(1)(1).selectCard()
            Assert.Equal("Player 1 Make your move...", main.LUserMsgs.Text)
            Assert.Equal("2", main.LPlayer1Score.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheComputerRemembersPairsAndCountsMistakes()
        Using main As New testedMain()
            main.openDeck(testedMain.deck(0, 1, 2, 3, 0, 1, 2, 3))
            main.MISoliter.PerformClick()
            ' This computer is made at the impossible level before any card is turned, so it sees
            ' every card the game reveals.
            Dim expert As New memoryAI(main.MemoryBoard1, memoryAI.e_level.impossible)
            main.cardsOf(0)(0).selectCard()
            main.cardsOf(1)(0).selectCard()
            ' The first turn shows a 0 and a 1, neither with a partner already seen, and the count
            ' stays at 0.
            Assert.Equal("0", main.LMistakes.Text)
            main.cardsOf(0)(1).selectCard()
            main.cardsOf(2)(0).selectCard()
            ' The second turn opens the partner of the 0 shown before but then takes a 2 instead,
            ' and the count becomes 1.
            Assert.Equal("1", main.LMistakes.Text)

            main.computer.setLevel(memoryAI.e_level.impossible)
            ' Both 0s have been seen, so the computer's turn takes that pair: the cards stay up
            ' but disabled, and Player 1's score reads 2.
            CType(main.computer, IMemoryPlayer).yourTurn()
            Assert.All(main.cardsOf(0), Sub(c) Assert.True(c.Checked AndAlso Not c.Enabled))
            Assert.Equal("2", main.LPlayer1Score.Text)

            ' A computer made for a level plays at it: it turns up each partner it has seen.
            main.cardsOf(3)(0).selectCard()
            main.cardsOf(1)(1).selectCard()
            Using New dialogAnswer("")
                For i As Integer = 1 To 3
                    CType(expert, IMemoryPlayer).yourTurn()
                Next
            End Using
            ' Player 1's score reaches 8, the cards of all four pairs.
            Assert.Equal("8", main.LPlayer1Score.Text)
        End Using
    End Sub
End Class
