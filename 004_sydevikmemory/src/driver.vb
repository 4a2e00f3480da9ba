Imports sydevik.bSound
Imports System.Threading

Public Class driver

    'main init project object
    'here we start everything
    <STAThread()> _
    Public Shared Sub main()
        Dim reg As RegistrationMng = New RegistrationMng()

        'display splash
        Dim sp As splash = New splash()
        ' The splash is shown before the check, and both branches dispose it before the main
        ' form runs.
        sp.Show()

        'display nag screen
        If reg.isRegistered <> "" Then
            Dim nag As FNagScreen = New FNagScreen()
            nag.initResources()
            'splash min show time
            Thread.Sleep(2500)
            sp.Hide()
            sp.Dispose()
            'nag screen
            nag.ShowDialog()
            nag.Dispose()
        Else
            Thread.Sleep(5000)
            'hide splash
            sp.Hide()
            sp.Dispose()
        End If

        Try
            Application.Run(New FMemoryMain(reg))
        Catch except As Exception
            ' Any exception from the main form ends up here and main returns, ending the
            ' program.
            System.Diagnostics.Trace.Fail(except.Message, except.ToString())
            Return
        End Try
    End Sub

End Class
