''' <summary>
''' Declares FAbout with an empty body, adding no members or handlers of its own.
''' </summary>
Public Class FAbout

End Class
