''' <summary>
''' A person plays a turn by clicking two cards, so yourTurn returns at once and the board waits
''' for the clicks.
''' </summary>
Public Class HumanPlayer
    Implements IMemoryPlayer

    Protected m_name As String

    Public Sub New(ByVal name As String)
        m_name = name
    End Sub

    Public ReadOnly Property name() As String Implements IMemoryPlayer.name
        Get
            Return m_name
        End Get
    End Property

    Public Sub yourTurn() Implements IMemoryPlayer.yourTurn
    End Sub

    Public Function isHuman() As Boolean Implements IMemoryPlayer.isHuman
        Return True
    End Function
End Class
