Public Class gameOptions
    ''' <summary>
    ''' Read in memoryBoard.nextTurn; the default False rotates after every pair.
    ''' </summary>
    Public m_winnersTurn As Boolean = False 'gives next turn only if the last one failed. 
End Class
