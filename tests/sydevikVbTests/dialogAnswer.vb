''' <summary>
''' Answers the modal windows the code under test opens: types the given text into a file
''' dialog's name box, lets the test fill the window in, and accepts it (or closes a window that
''' has no accept button, such as a message box).
''' </summary>
Public Class dialogAnswer
    Implements IDisposable

    Protected m_timer As New Timer()
    Protected m_text As String
    Protected m_fill As Action(Of Form)
    Public answered As New ArrayList()

    Public Sub New(ByVal text As String, Optional ByVal fill As Action(Of Form) = Nothing)
        m_text = text
        m_fill = fill
        ' Mono's file dialogs start in the folder they remember (in .mono/mwf_config), or on the
        ' Desktop when that folder is gone, and a missing Desktop is reported in a message box that
        ' nothing answers; so they start in the temp folder, where the tests keep their files.
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", Path.GetTempPath()})
        m_timer.Interval = 100
        AddHandler m_timer.Tick, AddressOf answer
        m_timer.Start()
    End Sub

    Protected Sub answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f) Then
                answered.Add(f)
                Dim nameBox As ComboBox = findNameBox(f)
                If nameBox IsNot Nothing Then
                    nameBox.Text = m_text
                End If
                If m_fill IsNot Nothing Then
                    m_fill(f)
                End If
                If f.AcceptButton Is Nothing Then
                    f.Close()
                Else
                    f.AcceptButton.PerformClick()
                End If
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
