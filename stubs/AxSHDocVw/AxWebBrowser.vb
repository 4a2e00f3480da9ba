' Stand-in for Internet Explorer's ActiveX browser (AxSHDocVw.AxWebBrowser), which needs COM and
' Windows: Navigate shows the text of the local page at that address, without its markup.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class AxWebBrowser
    Inherits Label
    Implements ISupportInitialize

    Public Property OcxState As AxHost.State

    Public Sub Navigate(ByVal url As String)
        Dim page As String = IO.File.ReadAllText(url)
        Text = Net.WebUtility.HtmlDecode(Regex.Replace(page, "<[^>]*>", "")).Trim()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
