''' <summary>
''' Answers the modal windows the code under test opens: types the given text into a file
''' dialog's name box and accepts; any other modal window (message boxes) is accepted.
''' </summary>
Public Class dialogAnswer
    Implements IDisposable

    Protected m_timer As New Timer()
    Protected m_text As String
    Public answered As New ArrayList()

    Public Sub New(ByVal text As String)
        m_text = text
        m_timer.Interval = 100
        AddHandler m_timer.Tick, AddressOf answer
        m_timer.Start()
    End Sub

    Protected Sub answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Modal AndAlso f.Visible AndAlso f.AcceptButton IsNot Nothing AndAlso Not answered.Contains(f) Then
                answered.Add(f)
                Dim nameBox As ComboBox = findNameBox(f)
                If nameBox IsNot Nothing Then
                    nameBox.Text = m_text
                End If
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    Protected Function findNameBox(ByVal parent As Control) As ComboBox
        For Each c As Control In parent.Controls
            If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
                Return c
            End If
            Dim inner As ComboBox = findNameBox(c)
            If inner IsNot Nothing Then
                Return inner
            End If
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class
