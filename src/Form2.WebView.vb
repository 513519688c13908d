' Prepares the embedded browser with a fixed data folder, then loads one page into it.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Ionic.Zip
Imports ZXing
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2.Core
Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Private Async Sub InitializeAsync()
        Dim dir As String = "C:\weldatec-yokohama2"
        ' The second argument is the folder where the browser keeps its profile data.
        Dim env As CoreWebView2Environment = Await CoreWebView2Environment.CreateAsync(Nothing, dir, Nothing)
        Await WebView24.EnsureCoreWebView2Async(env, Nothing)
        ' CoreWebView2 exists only after the await above completes.
        WebView24.CoreWebView2.Navigate("https://illustrations.example/img_dl/illustb01.htm")
    End Sub
End Class
