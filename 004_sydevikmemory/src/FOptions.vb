''' <summary>
''' Edits a shared gameOptions object: init shows its winner's-turn flag in the check box, and only
''' the OK click writes the box back to it.
''' </summary>
Public Class FOptions

    Protected m_options As gameOptions

    Public Sub init(ByVal options As gameOptions)
        m_options = options
        CBWinnersTurn.Checked = options.m_winnersTurn
    End Sub

    Private Sub BOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOK.Click
        m_options.m_winnersTurn = CBWinnersTurn.Checked
    End Sub
End Class
