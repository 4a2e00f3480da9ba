Imports sydevik.memoryLib

''' <summary>
''' Computer player. For each ID it keeps the first Card seen in m_monitorFirst and a different
''' Card with the same ID in m_monitorSecond. It learns from the board's cardSelected event,
''' which covers every pick, its own included.
''' </summary>
Public Class memoryAI
    Implements IMemoryPlayer

    Protected m_monitorFirst As Hashtable
    Protected m_monitorSecond As Hashtable
    Protected m_firstTurnCard As Card = Nothing

    ''' <summary>
    ''' Counts pairs where the first card's partner was already known yet the second pick did
    ''' not match it.
    ''' </summary>
    Protected m_mistakesObserved As Integer
    Public Delegate Sub mistakesObservedUpdatedEventHandler(ByVal mistakes As Integer)

    Public Event mistakesObservedUpdated As mistakesObservedUpdatedEventHandler
    Public ReadOnly Property mistakes() As Integer
        Get
            Return m_mistakesObserved
        End Get
    End Property

    Protected m_memoryGameBoard As memoryBoard
    Protected m_randomizer As System.Random
    Protected m_level As Integer

    Public Enum e_level
        easy
        hard
        impossible
    End Enum

#Region "ctor"
    Public Sub New()
        MyBase.New()
        reset()
    End Sub

    Public Sub New(ByVal memoryGameBoard As memoryBoard, ByVal level As Integer)
        MyBase.New()
        reset()
        setLevel(level)
        m_memoryGameBoard = memoryGameBoard

        ' Without this handler the AI remembers nothing.
        join(memoryGameBoard)
    End Sub
#End Region

#Region "IMemoryPlayer"
    Public ReadOnly Property name() As String Implements IMemoryPlayer.name
        Get
            Return "Computer"
        End Get
    End Property
#End Region

#Region "properties"
    Public Sub reset()
        ' The seed is 0 to 59, so two instances reset in the same second draw the same
        ' sequence.
        m_randomizer = New Random(Now.Second)

        m_monitorFirst = New Hashtable() 'holds card IDs
        m_monitorSecond = New Hashtable() 'holds card IDs
        m_mistakesObserved = 0

        ' A RaiseEvent with no handlers attached does nothing, as in the constructor.
        RaiseEvent mistakesObservedUpdated(m_mistakesObserved)
    End Sub

    'skill level: 0=novice, 1=intermediate, 2=expert
    Public Sub setLevel(ByVal level As Integer)
        m_level = level
    End Sub

    Public Sub setBoard(ByVal memoryGameBoard As memoryBoard)
        m_memoryGameBoard = memoryGameBoard

        join(memoryGameBoard)
    End Sub

#End Region

    Public Sub join(ByVal memoryGameBoard As memoryBoard)
        'ai connect to strategy board throug event cardSelected
        AddHandler memoryGameBoard.cardSelected, AddressOf cardSelected
    End Sub

    ''' <summary>
    ''' cardNumber is 1 for a first pick, 2 for a second and -1 after game over; every card is
    ''' committed first.
    ''' </summary>
    Protected Sub cardSelected(ByVal c As Card, ByVal cardNumber As Integer)
        commitToMemory(c)

        If cardNumber = 1 Then
            m_firstTurnCard = c
        ElseIf cardNumber = 2 Then
            ' commitToMemory has already stored this card, so the test looks for a different
            ' Card with the first card's ID.
            If m_firstTurnCard.getData().ID <> c.getData().ID OrElse m_firstTurnCard Is c Then
                '1. if the first card is actually in our seconds repo, 
                '2. or if the first was seen before and it's been forgotten
                'it was a mistake
                If (m_monitorFirst.Contains(m_firstTurnCard.getData().ID) AndAlso m_monitorFirst(m_firstTurnCard.getData().ID) IsNot m_firstTurnCard) _
                    OrElse _
                    (m_monitorSecond.Contains(m_firstTurnCard.getData().ID) AndAlso m_monitorSecond(m_firstTurnCard.getData().ID) IsNot m_firstTurnCard) Then
                    m_mistakesObserved += 1
                    RaiseEvent mistakesObservedUpdated(m_mistakesObserved)
                End If
            End If
            'user selects 2 cards. we check this
            'if it's correct, we 
            'do nothing. Ai wont count on magically recall only the 
            'one he was waiting for. 

        End If
    End Sub

    'search for the white rabbit
    Protected Sub commitToMemory(ByVal c As Card)
        'try to find the first occurenece
        If Not m_monitorFirst.Contains(c.getData().ID) Then
            m_monitorFirst.Add(c.getData().ID, c)
            'apperenty we've seen it before
        ElseIf CType(m_monitorFirst(c.getData().ID), Card) IsNot c Then
            'if not in first bank, lets see if it in the second
            If Not m_monitorSecond.Contains(c.getData().ID) Then
                m_monitorSecond.Add(c.getData().ID, c)
            ElseIf CType(m_monitorSecond(c.getData().ID), Card) IsNot c Then
                'if were here, our observing task is flawed
                System.Diagnostics.Trace.Fail("code error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Each selectCard re-enters the board, so by the time this returns
    ''' the board may already have moved on.
    ''' </summary>
    Protected Sub yourTurn() Implements IMemoryPlayer.yourTurn
        'Do some principaly actions witch are:
        '1. try the "click only when you need to" system
        '2. some time in the beginning, and some randomally later on, the ai will pick one new random card
        ' and try to solve (which people will find real confusing).
        'we want more sucess at the beginning, but later on we would like to reduce it a bit (people are smarter then they seem...)

        'wait a few seconds so the players won't feel tooo uncomfortable
        System.Threading.Thread.Sleep(1000)

        Dim availableCards As Card() = m_memoryGameBoard(True)

        ' A known pair is picked first, and its partner is then sought in tryToFindMatch with
        ' a second roll.
        Dim firstUnveiled As Card = recallOneWithAPair()

        If firstUnveiled Is Nothing Then
            'try to find a new pair

            For Each t As Card In availableCards
                If Not haveSeen(t) Then
                    firstUnveiled = t
                    Exit For
                End If
            Next
            If firstUnveiled Is Nothing Then
                ' Next(0, n) returns 0 to n - 1, so any available card may be picked.
                firstUnveiled = availableCards(m_randomizer.Next(0, availableCards.Length))
            End If
        End If

        firstUnveiled.selectCard()

        'wait a few seconds so the playerwont feel tooo uncomfortable
        System.Threading.Thread.Sleep(1000)
        'recalculate available cards
        availableCards = m_memoryGameBoard(True)
        Dim secondUnveiled As Card = Nothing
        ' On success, the partner has already been selected inside tryToFindMatch.
        If tryToFindMatch(firstUnveiled) Then
        Else
            'try to find a new pair

            For Each t As Card In availableCards
                If Not haveSeen(t) Then
                    secondUnveiled = t
                    Exit For
                End If
            Next
            If secondUnveiled Is Nothing Then
                secondUnveiled = availableCards(m_randomizer.Next(0, availableCards.Length))
            End If
            secondUnveiled.selectCard()
        End If

    End Sub

    ''' <summary>
    ''' One roll per call; at level 2 the threshold is 1.0, so recall always succeeds. The first
    ''' card may sit in either table, so both are checked, skipping the card itself and any card
    ''' already picked.
    ''' </summary>
    Protected Function tryToFindMatch(ByVal first As Card) As Boolean
        'recall card with a match
        ' check againt thershold 
        If m_randomizer.NextDouble() < getLevelThreshold() Then
            Dim pair As Card = Nothing
            If m_monitorSecond.Contains(first.getData().ID) Then
                pair = CType(m_monitorSecond(first.getData().ID), Card)
                If pair IsNot first AndAlso Not pair.cardSelected Then
                    pair.selectCard()
                    Return True
                End If
            End If
            If m_monitorFirst.Contains(first.getData().ID) Then
                pair = CType(m_monitorFirst(first.getData().ID), Card)
                If pair IsNot first AndAlso Not pair.cardSelected Then
                    pair.selectCard()
                    Return True
                End If
            End If
        End If

        Return False
    End Function

    Protected Function isHuman() As Boolean Implements IMemoryPlayer.isHuman
        Return False
    End Function

    ''' <summary>
    ''' Only the first fully known, unpicked pair found gets a roll. A failed roll returns
    ''' Nothing without trying the rest, and Hashtable order is not defined.
    ''' </summary>
    Protected Function recallOneWithAPair() As Card
        'if selected (defined as either turned over or matached)
        Dim enumerator As IDictionaryEnumerator = m_monitorFirst.GetEnumerator()

        While enumerator.MoveNext()
            If Not CType(enumerator.Value, Card).cardSelected Then

                If m_monitorSecond.Contains(enumerator.Key) Then
                    If Not CType(enumerator.Value, Card).cardSelected Then
                        'check against thershold 
                        If m_randomizer.NextDouble() < getLevelThreshold() Then
                            Return CType(enumerator.Value, Card)
                        End If
                        Return Nothing
                    End If
                End If
            End If
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Any level other than 0, 1 or 2 gives 0.0, so recall never succeeds.
    ''' </summary>
    Protected Function getLevelThreshold() As Double
        Select Case m_level
            Case e_level.impossible
                Return 1.0
            Case e_level.hard
                Return 0.7
            Case e_level.easy
                Return 0.4
        End Select
        Return 0.0
    End Function

    ''' <summary>
    ''' Compares by reference across both tables.
    ''' </summary>
    Protected Function haveSeen(ByVal c As Card) As Boolean
        For Each seen As Card In m_monitorFirst.Values
            If seen Is c Then
                Return True
            End If
        Next

        For Each seen As Card In m_monitorSecond.Values
            If seen Is c Then
                Return True
            End If
        Next

        Return False
    End Function

End Class
