Imports System.Runtime.Serialization.Formatters.Binary
Imports sydevik.memory
Imports sydevik.memoryLib

''' <summary>
''' The game's main window with its protected parts in reach of the tests.
''' </summary>
Public Class testedMain
    Inherits FMemoryMain

    ''' <summary>
    ''' Each window gets a fresh RegistrationMng, which looks for registration.txt in the current
    ''' folder, and the window is shown at once.
    ''' </summary>
    Public Sub New()
        MyBase.New(New RegistrationMng())
        Show()
    End Sub

    Public ReadOnly Property options() As gameOptions
        Get
            Return m_options
        End Get
    End Property

    Public ReadOnly Property computer() As memoryAI
        Get
            Return m_AIPlayer
        End Get
    End Property

    ''' <summary>
    ''' Text cards with these IDs.
    ''' </summary>
    Public Shared Function deck(ByVal ParamArray ids As Integer()) As ArrayList
        ' Makes one card for each ID, in the given order, with the text "card " and the ID;
        ' repeating an ID makes a pair.
        Return New ArrayList(ids.Select(Function(id) New cardDataString(id, "card " & id)).ToArray())
    End Function

    ''' <summary>
    ''' Opens a deck of these cards through File > Open, answering its windows.
    ''' </summary>
    Public Function openDeck(ByVal items As ArrayList) As dialogAnswer
        Dim cards As New cardDataCollection()
        cards.name = "test deck"
        cards.description = "for the tests"
        cards.items = items
        Dim fileName As String = gameBuilderTests.deckFile()
        ' The deck is written with BinaryFormatter to a fresh .mem path, the same format the
        ' builder saves.
        Using s As Stream = File.Create(fileName)
            Call New BinaryFormatter().Serialize(s, cards)
        End Using
        Using answer As New dialogAnswer(fileName)
            MIOpen.PerformClick()
            ' Returning inside Using disposes the answer and stops its timer, but its list stays
            ' readable: 1 when only the open dialog came up, 2 when another window followed it.
            Return answer
        End Using
    End Function

    ''' <summary>
    ''' The cards on the board with this ID, in the board's order.
    ''' </summary>
    Public Function cardsOf(ByVal id As Integer) As Card()
        ' MemoryBoard1 indexed with False yields the board's cards; only those whose data has this
        ' ID are kept.
        Return MemoryBoard1(False).Where(Function(c) c.getData().ID = id).ToArray()
    End Function
End Class

Public Class gameTests

    <Fact>
    Public Sub AnUnregisteredCopyRefusesKeysAndTheBuilder()
        Dim reg As New RegistrationMng()
        ' Assumes no valid registration.txt is in the current folder.
        Assert.NotEqual("", reg.isRegistered())
        Assert.False(reg.register("Player", ""))
        Assert.False(reg.register("Player", "not the key"))
        Using register As New FRegister()
            register.init(reg)
            register.Show()
            register.TBName.Text = "Player"
            register.TBKey.Text = "not the key"
            Using answer As New dialogAnswer("")
                register.BOK.PerformClick()
                ' The wrong key brings up exactly one window, the error message, and DialogResult
                ' stays None, so the form stays open.
                Assert.Equal(1, answer.answered.Count)
            End Using
            Assert.Equal(DialogResult.None, register.DialogResult)
        End Using
        Assert.NotEqual("", reg.isRegistered())
        ' A refused key writes no registration file.
        Assert.False(File.Exists("registration.txt"))

        Using main As New testedMain()
            Using answer As New dialogAnswer("")
                main.MIBuildCardDeck.PerformClick()
                Assert.Equal(1, answer.answered.Count)
                ' While unregistered, Build Card Deck opens one modal window, and it is not the
                ' builder.
                Assert.IsNotType(Of sydevik.gameBuilder.gameBuilder)(answer.answered(0))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndReadAtTheNextStart()
        ' Deleting the options file first makes the window start from defaults, where winner's
        ' turn is off.
        File.Delete("gameoptions.txt")
        Using main As New testedMain()
            Assert.False(main.options.m_winnersTurn)
            Using New dialogAnswer("", Sub(f) CType(f, FOptions).CBWinnersTurn.Checked = True)
                main.MIOptions.PerformClick()
            End Using
            Assert.True(main.options.m_winnersTurn)
        End Using
        ' A new window reads the ticked option back from gameoptions.txt.
        Using main As New testedMain()
            Assert.True(main.options.m_winnersTurn)
        End Using
        File.Delete("gameoptions.txt")
    End Sub

    <Fact>
    Public Sub FOptionsWritesTheCheckBoxOnlyOnOK()
        Dim options As New gameOptions()
        Using fOptions As New FOptions()
            fOptions.init(options)
            Using New dialogAnswer("", Sub(f) CType(f, FOptions).CBWinnersTurn.Checked = True)
                Assert.Equal(DialogResult.OK, fOptions.ShowDialog())
            End Using
        End Using
        Assert.True(options.m_winnersTurn)
        Using fOptions As New FOptions()
            fOptions.init(options)
            ' ShowDialog blocks, so the box is cleared and Cancel clicked once the form is shown;
            ' the options keep True because only OK writes them.
            AddHandler fOptions.Shown, Sub()
                                           fOptions.CBWinnersTurn.Checked = False
                                           fOptions.BCancel.PerformClick()
                                       End Sub
            Assert.Equal(DialogResult.Cancel, fOptions.ShowDialog())
        End Using
        Assert.True(options.m_winnersTurn)
    End Sub
End Class
