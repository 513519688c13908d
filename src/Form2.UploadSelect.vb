' Two buttons route elsewhere: upload opens Form7 alongside this form, while select opens Form8
' and then closes this form.
Partial Public Class Form2
    Inherits Form

    Private Sub Upload_Button_Click(sender As Object, e As EventArgs) Handles Upload_Button.Click 'アップロードボタン処理
        Form7.Show()
    End Sub

    Private Sub Select_Button_Click(sender As Object, e As EventArgs) Handles Select_Button.Click
        Form8.Show()
        Me.Close()

    End Sub

End Class
