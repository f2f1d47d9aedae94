Imports System.Text.RegularExpressions

''' <summary>
''' Shows a web page or an HTML text. Mono has no engine for the WebBrowser control, so the page
''' is shown as plain text; an address is shown as a link. OK means the page was read.
''' </summary>
Public Class frmWeb

    Public Sub New(ByVal urlOrHtml As String, ByVal caption As String)
        InitializeComponent()

        If caption <> "" Then Me.Text = caption
        urlOrHtml = Trim(urlOrHtml)
        If Regex.IsMatch(urlOrHtml, "^https?://\S+$", RegexOptions.IgnoreCase) Then
            UrlLinkLabel.Text = urlOrHtml
            PageTextBox.Text = urlOrHtml
        Else
            UrlLinkLabel.Visible = False
            PageTextBox.Text = HtmlToText(urlOrHtml)
        End If
    End Sub

    ''' <summary>
    ''' Drops scripts, styles and tags, breaks lines where blocks end and decodes the entities.
    ''' </summary>
    Private Shared Function HtmlToText(ByVal html As String) As String
        Dim text As String = Regex.Replace(html, "<(script|style)\b.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        text = Regex.Replace(text, "\s+", " ")
        text = Regex.Replace(text, "<(br|/p|/div|/li|/tr|/h\d|/title)\b[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
        text = System.Net.WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", ""))
        text = Regex.Replace(text, " *\r\n *", vbCrLf)
        Return Regex.Replace(text, "(\r\n){3,}", vbCrLf & vbCrLf).Trim()
    End Function

    Private Sub UrlLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UrlLinkLabel.LinkClicked
        Try
            Process.Start(UrlLinkLabel.Text)
        Catch ex As Exception
            Clipboard.SetText(UrlLinkLabel.Text)
            MsgBox("No web browser could be started. The address has been copied to the clipboard.")
        End Try
    End Sub
End Class
