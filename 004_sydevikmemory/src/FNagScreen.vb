''' <summary>
''' Fills LMessage with a fixed notice that this copy is unregistered and how to register, once
''' initResources is called.
''' </summary>
Public Class FNagScreen

    Public Sub initResources()
        LMessage.Text = "This copy of Memory is not registered." & vbCrLf & vbCrLf & _
            "Register it at http://www.cardgames.example/matchitmaster%3Amemorygame" & vbCrLf & _
            "to build your own card decks, then enter your key in Tools > Register."
    End Sub
End Class
