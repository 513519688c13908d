<TestFixture>
Public Class StartTests
    ' Job 1: the two notice panes are sent to their pages when the opening menu loads.
    <Test>
    Public Sub NoticePanesShowTheirPagesAtStart()
        Forms.Form3.Show()
        Pump()
        Assert.AreEqual("https://www.minato-kai.example/img_dl/osirase.html", Forms.Form3.WebView22.CoreWebView2.Source)
        Assert.AreEqual("https://www.minato-kai.example/news/sp/top-umekomi.php", Forms.Form3.WebView23.CoreWebView2.Source)
    End Sub
End Class
