Public Class splash

    ' driver keeps the UI thread asleep while the splash is up, so it paints itself when shown
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(value)
        Application.DoEvents()
    End Sub
End Class
