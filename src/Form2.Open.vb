Imports System.IO
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a board saved by Save_Button_Click into the layout shown: the inverse of Save. The
    ''' .ccb holds the board's picture folder; its ImageNN.png, framecolor.txt, name list and title
    ''' files go back into the layout form named by Form3.PaperType.Text.
    ''' </summary>
    Private Sub Open_Button_Click(sender As Object, e As EventArgs) Handles Open_Button.Click
        Dim strCode As String = Form3.PaperType.Text.ToLower()
        Dim cdiag As New OpenFileDialog
        cdiag.InitialDirectory = strPathMain & "cb\" & strCode & "\"
        cdiag.Filter = "ボード ファイル|*.ccb"
        cdiag.FilterIndex = 2
        cdiag.Title = "保存したコミュニケーションボードの呼び出し"
        cdiag.RestoreDirectory = True

        If cdiag.ShowDialog() = DialogResult.Cancel Then
            Return
        End If
        ' Save writes the folder path, ending in a backslash, in Shift-JIS; the board's name is the
        ' folder's last part.
        Dim strPass As String = File.ReadAllText(cdiag.FileName, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Dim strName As String = strPass.TrimEnd("\"c)
        strName = Mid(strName, strName.LastIndexOf("\") + 2)

        ' The board is reset as New resets it, also when the folder turns out to be gone.
        New_Button_Click(sender, e)
        Dim layout As Object = CallByName(My.Forms, "Form" & Form3.PaperType.Text, CallType.Get)
        If Directory.Exists(strPass) = False Then
            MsgBox("画像ファイルが見つかりません")
            Exit Sub
        End If

        ' ImageNN.png goes to slot PictureBoxN through CreateImage, which leaves the file closed,
        ' since a later Save deletes and rewrites it. A missing file leaves that slot empty.
        For i As Integer = 1 To 12
            Dim strImage As String = strPass & "Image" & i.ToString("00") & ".png"
            If File.Exists(strImage) Then
                layout.Controls.Find("PictureBox" & i, True)(0).Image = layout.CreateImage(strImage)
            End If
        Next

        ' Line k + 2 of framecolor.txt is strRGB(k). The box whose Click sets strRGB(k) shows it:
        ' PictureBox(100 + k) where the layout has one, else PictureBox(10 + k); B10's page colour
        ' strRGB(0) is the board itself.
        If File.Exists(strPass & "framecolor.txt") Then
            Dim strColor() As String = File.ReadAllLines(strPass & "framecolor.txt", System.Text.Encoding.GetEncoding("shift_jis"))
            For k As Integer = 0 To Math.Min(UBound(layout.strRGB), strColor.Length - 2)
                layout.strRGB(k) = strColor(k + 1)
                Dim rgb() As String = strColor(k + 1).Split(","c)
                Dim boxColor As Color = Color.FromArgb(rgb(0), rgb(1), rgb(2))
                Dim box() As Control = layout.Controls.Find("PictureBox" & (100 + k), True)
                If box.Length = 0 Then box = layout.Controls.Find("PictureBox" & (10 + k), True)
                If k = 0 And strCode = "b10" Then
                    layout.BackColor = boxColor
                    FormBc01.RichTextBox1.BackColor = boxColor
                ElseIf k > 0 And box.Length > 0 Then
                    box(0).BackColor = boxColor
                End If
            Next
        End If

        ' Line k + 1 of the name list is ImageFileName(k).
        If File.Exists(strPass & strName & ".txt") Then
            Dim strNames() As String = File.ReadAllLines(strPass & strName & ".txt", System.Text.Encoding.GetEncoding("shift_jis"))
            For k As Integer = 1 To Math.Min(UBound(layout.ImageFileName), strNames.Length - 1)
                layout.ImageFileName(k) = strNames(k)
            Next
        End If

        ' The title files go back where Save, PrintPage and the title editors read them, and show
        ' where the title editor's OK shows them: TextTitle.png in PictureBox0, TextTitleN.png
        ' (B09 and P01) in PictureBox(N + 1).
        For Each strNo As String In {"", "1", "2", "3", "4"}
            Dim strTitle As String = strPathMain & "cbpic\" & strCode & "\TextTitle" & strNo
            If File.Exists(strPass & "TextTitle" & strNo & ".rtf") Then
                File.Copy(strPass & "TextTitle" & strNo & ".rtf", strTitle & ".rtf", True)
                ' An empty strB09txtN makes the title editor load B09's field N.
                If strCode = "b09" And strNo <> "" Then CallByName(FormB09, "strB09txt" & strNo, CallType.Let, "")
            End If
            If File.Exists(strPass & "TextTitle" & strNo & ".png") Then
                File.Copy(strPass & "TextTitle" & strNo & ".png", strTitle & ".png", True)
                Dim intBox As Integer = If(strNo = "", 0, CInt(strNo) + 1)
                layout.Controls.Find("PictureBox" & intBox, True)(0).BackgroundImage = layout.CreateImage(strTitle & ".png")
            End If
        Next
        ' The title editor now opens the restored title instead of a new one.
        strKubun = ""
    End Sub

End Class
