Imports Microsoft.Web.WebView2.Core

''' <summary>
''' Upload screen opened by Form2's Upload button. It shows the catalogue site's upload page.
''' </summary>
Public Class Form7

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitializeAsync()
    End Sub

    Private Async Sub InitializeAsync()
        ' Browser profile data is stored in the same folder as Form2's catalogue pane.
        Dim env As CoreWebView2Environment = Await CoreWebView2Environment.CreateAsync(Nothing, "C:\weldatec-yokohama2", Nothing)
        ' CoreWebView2 is Nothing until this await completes, so Navigate must come after it.
        Await WebView21.EnsureCoreWebView2Async(env, Nothing)
        WebView21.CoreWebView2.Navigate("https://illust-download.example/img_dl/upload.htm")
    End Sub

End Class
