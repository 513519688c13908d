Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Illust_Button8 As System.Windows.Forms.Button
    Friend WithEvents Illust_Button7 As System.Windows.Forms.Button
    Friend WithEvents Illust_Button6 As System.Windows.Forms.Button
    Friend WithEvents Illust_Button5 As System.Windows.Forms.Button
    Friend WithEvents Illust_Button4 As System.Windows.Forms.Button
    Friend WithEvents Illust_Button3 As System.Windows.Forms.Button
    Friend WithEvents Illust_Button2 As System.Windows.Forms.Button
    Friend WithEvents Illust_Button1 As System.Windows.Forms.Button
    Friend WithEvents WebView24 As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents New_Button As Button
    Friend WithEvents Print_Button As Button
    Friend WithEvents Close_Button As Button
    Friend WithEvents Open_Button As Button
    Friend WithEvents Save_Button As Button
    Friend WithEvents Upload_Button As Button
    Friend WithEvents Select_Button As Button
    Friend WithEvents PDF_Button As Button
    Friend WithEvents TextBox_PDF As System.Windows.Forms.TextBox
End Class
