' Sets up a form whose thirteen picture buttons each load one page into the single WebView24
' browser control, and whose close button shuts the form. Every picture handler follows the same
' three steps: navigate to its page, reload, then navigate to the same page again. The pages
' differ only by a two-digit number that matches the button's number. All handlers share
' WebView24, so whichever button is clicked last decides what the control shows.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button1_Click(sender As Object, e As EventArgs) Handles Illust_Button1.Click
        ' CoreWebView2 stays Nothing until WebView24 has finished initializing, so a click before
        ' then throws a NullReferenceException; every picture handler below relies on
        ' initialization having completed.
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb01.htm")
        ' Navigate returns before the new page has loaded, so this Reload acts on whatever
        ' document the control holds at this moment, which may still be the previously shown page.
        WebView24.CoreWebView2.Reload()
        ' Requesting the same address again makes this button's page the last navigation issued,
        ' whatever document the Reload above acted on.
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb01.htm")

    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button2_Click(sender As Object, e As EventArgs) Handles Illust_Button2.Click
        ' The page number is the button number padded to two digits, so button 2 loads page 02 and
        ' button 11 loads page 11; a new button needs both a matching suffix and its own Handles
        ' clause.
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb02.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb02.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button3_Click(sender As Object, e As EventArgs) Handles Illust_Button3.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb03.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb03.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button4_Click(sender As Object, e As EventArgs) Handles Illust_Button4.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb04.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb04.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button5_Click(sender As Object, e As EventArgs) Handles Illust_Button5.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb05.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb05.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button6_Click(sender As Object, e As EventArgs) Handles Illust_Button6.Click
        ' Each handler repeats the same three calls; a change to the loading sequence must be made
        ' in all thirteen handlers to keep them consistent.
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb06.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb06.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button7_Click(sender As Object, e As EventArgs) Handles Illust_Button7.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb07.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb07.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button8_Click(sender As Object, e As EventArgs) Handles Illust_Button8.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb08.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb08.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button9_Click(sender As Object, e As EventArgs) Handles Illust_Button9.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb09.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb09.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button10_Click(sender As Object, e As EventArgs) Handles Illust_Button10.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb10.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb10.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button11_Click(sender As Object, e As EventArgs) Handles Illust_Button11.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb11.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb11.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button12_Click(sender As Object, e As EventArgs) Handles Illust_Button12.Click
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb12.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb12.htm")
    End Sub

    ' 概要:
    '     ボタン押下時の処理設定
    Private Sub Illust_Button13_Click(sender As Object, e As EventArgs) Handles Illust_Button13.Click
        ' Page 13 is the highest number wired up; a click here while an earlier page is still
        ' loading supersedes that navigation, because all buttons drive the same control.
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb13.htm")
        WebView24.CoreWebView2.Reload()
        WebView24.CoreWebView2.Navigate("https://illust-download.example/img_dl/illustb13.htm")
    End Sub

    ' 概要:
    '     閉じるボタン押下時の処理設定
    Private Sub Close_Button_Click(sender As Object, e As EventArgs) Handles Close_Button.Click

        ' Close raises FormClosing, where the close can be cancelled; a form opened with Show is
        ' disposed by this call, while one opened with ShowDialog is only hidden.
        Me.Close()

    End Sub

End Class
