' STAND-IN for the WebView2 browser control (NuGet Microsoft.Web.WebView2), which cannot run on
' Mono. It is no browser: it only keeps the address it was sent to and paints it as text, so a
' user sees which page a pane shows. Only the members that the program calls are here.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Threading.Tasks
Imports System.Windows.Forms

Namespace Microsoft.Web.WebView2.Core

    Public Class CoreWebView2Environment
        Public ReadOnly Property UserDataFolder As String

        Private Sub New(userDataFolder As String)
            Me.UserDataFolder = userDataFolder
        End Sub

        Public Shared Function CreateAsync(Optional browserExecutableFolder As String = Nothing, Optional userDataFolder As String = Nothing, Optional options As Object = Nothing) As Task(Of CoreWebView2Environment)
            Return Task.FromResult(New CoreWebView2Environment(userDataFolder))
        End Function
    End Class

    Public Class CoreWebView2
        Private ReadOnly owner As Control
        Public ReadOnly Property Source As String = "about:blank"

        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub

        Public Sub Navigate(uri As String)
            _Source = uri
            owner.Invalidate()
        End Sub

        Public Sub Reload()
            owner.Invalidate()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Web.WebView2.WinForms

    Public Class CoreWebView2CreationProperties
        Public Property UserDataFolder As String
    End Class

    Public Class WebView2
        Inherits Control
        Implements ISupportInitialize

        Public Property AllowExternalDrop As Boolean = True
        Public Property CreationProperties As CoreWebView2CreationProperties
        Public Property DefaultBackgroundColor As Color = Color.White
        Public Property ZoomFactor As Double = 1.0
        ''' <summary>Nothing until EnsureCoreWebView2Async has run.</summary>
        Public ReadOnly Property CoreWebView2 As Microsoft.Web.WebView2.Core.CoreWebView2

        Public Function EnsureCoreWebView2Async(Optional environment As Microsoft.Web.WebView2.Core.CoreWebView2Environment = Nothing, Optional controllerOptions As Object = Nothing) As Task
            If _CoreWebView2 Is Nothing Then _CoreWebView2 = New Microsoft.Web.WebView2.Core.CoreWebView2(Me)
            Return Task.CompletedTask
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(DefaultBackgroundColor)
            Dim text As String = If(_CoreWebView2 Is Nothing, "", _CoreWebView2.Source)
            TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, Color.Black, TextFormatFlags.WordBreak)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
