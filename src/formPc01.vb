' Lets the user edit two rich-text titles over FormP01's picture, keep them as RTF files, and show
' PNG snapshots of them on FormP01. On load, Form2.strKubun decides the starting state: "new"
' starts both boxes blank with a set alignment, and any other value reloads the two RTF files. OK
' saves both RTF files and clears that flag. It then renders each non-empty box to a PNG through
' SaveControlImage1 or SaveControlImage2 and loads the PNG into FormP01.PictureBox2 or PictureBox3
' through CreateImage. The font and color buttons change only the selected text.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class FormPc01
    Private Sub FormPc01_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The title text is edited over the same picture that FormP01 shows.
        PictureBox1.BackgroundImage = FormP01.PictureBox1.Image

        RichTextBox1.Select()
        RichTextBox1.BackColor = Color.White
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        ' Any value other than "new" reads the RTF files written by OK_Button_Click, so those
        ' files must already exist.
        If Form2.strKubun = "new" Then
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        Else
            RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\p01\TextTitle1.rtf", RichTextBoxStreamType.RichText)
        End If

        RichTextBox2.BackColor = Color.White
        RichTextBox2.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        If Form2.strKubun = "new" Then
            RichTextBox2.SelectionAlignment = HorizontalAlignment.Left
        Else
            RichTextBox2.LoadFile("c:\weldatec-mimenix\cbpic\p01\TextTitle2.rtf", RichTextBoxStreamType.RichText)
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' With the flag cleared, the next time this form opens it reloads the saved RTF instead of
        ' starting blank.
        Form2.strKubun = ""

        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        RichTextBox2.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p01\TextTitle1.rtf", RichTextBoxStreamType.RichText)
        RichTextBox2.SaveFile("c:\weldatec-mimenix\cbpic\p01\TextTitle2.rtf", RichTextBoxStreamType.RichText)

        ' An empty box gets no PNG, and the matching picture box on FormP01 keeps its current
        ' image.
        If RichTextBox1.Text <> Nothing Then
            SaveControlImage1(RichTextBox1, "c:\weldatec-mimenix\cbpic\p01\TextTitle1.png")
            FormP01.PictureBox2.BackgroundImage = FormP01.CreateImage("c:\weldatec-mimenix\cbpic\p01\TextTitle1.png")
        End If

        If RichTextBox2.Text <> Nothing Then
            SaveControlImage2(RichTextBox2, "c:\weldatec-mimenix\cbpic\p01\TextTitle2.png")
            FormP01.PictureBox3.BackgroundImage = FormP01.CreateImage("c:\weldatec-mimenix\cbpic\p01\TextTitle2.png")
        End If

        Me.Close()
    End Sub

    'Save Control image_1
    Public Sub SaveControlImage1(ByVal c As Control, ByVal file As String)
        ' This checks RichTextBox1 whatever control is passed in. It clears the old snapshot from
        ' PictureBox2 before the PNG file is overwritten.
        If RichTextBox1.Text <> Nothing Then
            FormP01.PictureBox2.BackgroundImage = Nothing
        End If

        ' The snapshot takes the control's full size. A zero width or height makes New Bitmap
        ' throw.
        Dim w As Integer = c.Size.Width
        Dim h As Integer = c.Size.Height

        Using bmp As New Bitmap(w, h)
            'コントロールを描画する
            c.DrawToBitmap(bmp, New Rectangle(0, 0, w, h))

            'Bitmap保存
            bmp.Save(file, Drawing.Imaging.ImageFormat.Png)

            'リソースを解放する
            bmp.Dispose()
        End Using
    End Sub

    'Save Control image_2
    Public Sub SaveControlImage2(ByVal c As Control, ByVal file As String)
        ' This mirrors SaveControlImage1, but it checks RichTextBox2 and clears PictureBox3.
        If RichTextBox2.Text <> Nothing Then
            FormP01.PictureBox3.BackgroundImage = Nothing
        End If

        Dim w As Integer = c.Size.Width
        Dim h As Integer = c.Size.Height

        Using bmp As New Bitmap(w, h)
            'コントロールを描画する
            c.DrawToBitmap(bmp, New Rectangle(0, 0, w, h))

            'Bitmap保存
            bmp.Save(file, Drawing.Imaging.ImageFormat.Png)

            'リソースを解放する
            bmp.Dispose()
        End Using
    End Sub

    Private Sub Edit_Font_Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Font_Button1.MouseDown
        ' Font changes apply only to a selection. With nothing selected, the user is warned and
        ' nothing changes.
        If RichTextBox1.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")
            Exit Sub
        End If

        FontDialog1.ShowColor = False
        ' SelectionFont is Nothing when the selection mixes fonts, so the dialog then opens
        ' without a preset font.
        FontDialog1.Font = RichTextBox1.SelectionFont
        FontDialog1.Color = RichTextBox1.SelectionColor

        Dim bReturn = FontDialog1.ShowDialog()

        If bReturn = Windows.Forms.DialogResult.OK Then

            RichTextBox1.SelectionFont = FontDialog1.Font
            ' ShowColor is False, so the dialog's color is just the preset SelectionColor. It is
            ' written back only when the selection has a single color; mixed colors return
            ' Color.Empty and are left alone.
            If Not RichTextBox1.SelectionColor.IsEmpty Then RichTextBox1.SelectionColor = FontDialog1.Color
        End If
    End Sub

    Private Sub Edit_Font_Button2_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Font_Button2.MouseDown
        If RichTextBox2.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")
            Exit Sub
        End If

        FontDialog1.ShowColor = False
        FontDialog1.Font = RichTextBox2.SelectionFont
        FontDialog1.Color = RichTextBox2.SelectionColor

        Dim bReturn = FontDialog1.ShowDialog()

        If bReturn = Windows.Forms.DialogResult.OK Then
            RichTextBox2.SelectionFont = FontDialog1.Font
            ' This follows the same rule as the first box: a selection with mixed colors keeps its
            ' colors.
            If Not RichTextBox2.SelectionColor.IsEmpty Then RichTextBox2.SelectionColor = FontDialog1.Color
        End If

    End Sub

    Private Sub Edit_Color_Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Color_Button1.MouseDown
        Dim selectColor As Color

        If RichTextBox1.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")
            Exit Sub
        End If

        Dim bReturn = ColorDialog1.ShowDialog()

        If bReturn = Windows.Forms.DialogResult.OK Then
            selectColor = ColorDialog1.Color

            ' The color is applied only to selected characters, so the text outside the selection
            ' keeps its color.
            If RichTextBox1.SelectionLength > 0 Then
                RichTextBox1.SelectionColor = selectColor
            End If
        End If
    End Sub

    Private Sub Edit_Color_Button2_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Color_Button2.MouseDown
        Dim selectColor As Color

        If RichTextBox2.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")
            Exit Sub
        End If

        Dim bReturn = ColorDialog1.ShowDialog()
        If bReturn = Windows.Forms.DialogResult.OK Then
            selectColor = ColorDialog1.Color

            If RichTextBox2.SelectionLength > 0 Then
                ' The chosen color replaces every color within the selection in the second box.
                RichTextBox2.SelectionColor = selectColor
            End If
        End If
    End Sub
End Class
