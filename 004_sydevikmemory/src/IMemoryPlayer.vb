''' <summary>
''' A player of the memory board: the board calls yourTurn when the player's turn starts.
''' </summary>
Public Interface IMemoryPlayer
    ReadOnly Property name() As String
    Sub yourTurn()
    Function isHuman() As Boolean
End Interface
