''' <summary>
''' Hands a name and key to the RegistrationMng passed to init, which must be called first. A valid
''' pair sets DialogResult to OK, which closes the modal form. An invalid pair shows an error and
''' leaves the form open.
''' </summary>
Public Class FRegister

    Protected m_registrationMng As RegistrationMng

    Public Sub init(ByVal registrationMng As RegistrationMng)
        m_registrationMng = registrationMng
    End Sub

    Private Sub BOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOK.Click
        If m_registrationMng.register(TBName.Text, TBKey.Text) Then
            MsgBox("Thank you for registering.", MsgBoxStyle.Information)
            DialogResult = DialogResult.OK
        Else
            MsgBox("The registration key is not valid for this name.", MsgBoxStyle.Critical)
        End If
    End Sub
End Class
