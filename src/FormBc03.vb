' A four-field title editor: each RichTextBox is loaded from or saved to its own RTF file, and its
' text is formatted through shared font and color dialogs. On OK, every non-empty box is also
' drawn to a PNG, handed to FormB09 as a picture-box background, and written again as an enlarged
' PNG. Form2.strKubun links the two visits. Its "new" value makes Load start from blank boxes, and
' OK clears it so that the next Load reads the saved RTF files. Each numbered method or handler
' set repeats the same steps for box 1 to 4, which maps to FormB09.PictureBox2 to PictureBox5.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Public Class FormBc03

    ''' <summary>
    ''' Draws control c, at its current on-screen size, into a PNG at path file. The OK handler
    ''' calls it only after checking that RichTextBox1 has text.
    ''' </summary>
    Public Sub SaveControlImage1(ByVal c As Control, ByVal file As String)

        ' The test reads RichTextBox1, not c. In Visual Basic a string compared with Nothing also
        ' matches "", so an empty box leaves FormB09's picture untouched. Clearing the picture
        ' here means the OK handler assigns a fresh image after this file is rewritten.
        If RichTextBox1.Text = Nothing Then
        Else
            FormB09.PictureBox2.BackgroundImage = Nothing

        End If
        ' The bitmap takes the control's outer size, so a 200x40 box gives a 200x40 PNG.
        Dim wid As Integer = c.Size.Width
        Dim hgt As Integer = c.Size.Height

        ' Using disposes the bitmap once the PNG is written, which frees the file before the
        ' caller reads it back.
        Using bmp As New Bitmap(wid, hgt)
            'コントロールの描画
            c.DrawToBitmap(bmp, New Rectangle(0, 0, wid, hgt))
            '保存
            bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
            bmp.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Same steps as SaveControlImage1, but gated on RichTextBox2 and clearing FormB09.PictureBox3.
    ''' </summary>
    Public Sub SaveControlImage2(ByVal c As Control, ByVal file As String)

        If RichTextBox2.Text = Nothing Then
        Else
            FormB09.PictureBox3.BackgroundImage = Nothing

        End If
        Dim wid As Integer = c.Size.Width
        Dim hgt As Integer = c.Size.Height

        Using bmp As New Bitmap(wid, hgt)
            'コントロールの描画
            c.DrawToBitmap(bmp, New Rectangle(0, 0, wid, hgt))
            '保存
            bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
            bmp.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Same steps, gated on RichTextBox3 and clearing FormB09.PictureBox4.
    ''' </summary>
    Public Sub SaveControlImage3(ByVal c As Control, ByVal file As String)

        If RichTextBox3.Text = Nothing Then
        Else
            FormB09.PictureBox4.BackgroundImage = Nothing

        End If
        Dim wid As Integer = c.Size.Width
        Dim hgt As Integer = c.Size.Height

        Using bmp As New Bitmap(wid, hgt)
            'コントロールの描画
            c.DrawToBitmap(bmp, New Rectangle(0, 0, wid, hgt))
            '保存
            bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
            bmp.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Same steps, gated on RichTextBox4 and clearing FormB09.PictureBox5.
    ''' </summary>
    Public Sub SaveControlImage4(ByVal c As Control, ByVal file As String)

        If RichTextBox4.Text = Nothing Then
        Else
            FormB09.PictureBox5.BackgroundImage = Nothing

        End If
        Dim wid As Integer = c.Size.Width
        Dim hgt As Integer = c.Size.Height

        Using bmp As New Bitmap(wid, hgt)
            'コントロールの描画
            c.DrawToBitmap(bmp, New Rectangle(0, 0, wid, hgt))
            '保存
            bmp.Save(file, System.Drawing.Imaging.ImageFormat.Png)
            bmp.Dispose()
        End Using
    End Sub


    Private Sub FormBc03_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Gives the first box the focus when the form opens.
        RichTextBox1.Select()
        RichTextBox1.BackColor = Color.White
        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        ' With any value other than "new", LoadFile needs TextTitle1.rtf to exist, which an
        ' earlier OK writes. If the file is absent, the load raises an exception.
        If Form2.strKubun = "new" Then

            RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        Else
            RichTextBox1.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle1.rtf", RichTextBoxStreamType.RichText)

        End If


        RichTextBox2.BackColor = Color.White
        RichTextBox2.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        If Form2.strKubun = "new" Then

            RichTextBox2.SelectionAlignment = HorizontalAlignment.Left
            ' A new second box starts with the postal mark pre-filled, unlike the other three
            ' boxes.
            RichTextBox2.Text = "〒"

        Else
            RichTextBox2.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle2.rtf", RichTextBoxStreamType.RichText)

        End If


        RichTextBox3.BackColor = Color.White
        RichTextBox3.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        If Form2.strKubun = "new" Then

            RichTextBox3.SelectionAlignment = HorizontalAlignment.Left
        Else
            RichTextBox3.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle3.rtf", RichTextBoxStreamType.RichText)

        End If


        RichTextBox4.BackColor = Color.White
        RichTextBox4.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        If Form2.strKubun = "new" Then

            RichTextBox4.SelectionAlignment = HorizontalAlignment.Left
        Else
            RichTextBox4.LoadFile("c:\weldatec-mimenix\cbpic\b09\TextTitle4.rtf", RichTextBoxStreamType.RichText)

        End If


    End Sub
    ''' <summary>
    ''' Closes without saving, so the RTF files, the PNGs and FormB09's pictures keep their previous
    ''' state.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Order matters here: the RTF files are written first, then each non-empty box is rendered,
    ''' shown on FormB09 and enlarged, and the form closes only after every file is written.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' Clearing the flag makes the next Load take the LoadFile branches instead of resetting
        ' the boxes.
        Form2.strKubun = ""

        RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        RichTextBox2.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        RichTextBox3.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        RichTextBox4.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        ' All four RTF files are saved, even for empty boxes, so an emptied box reloads empty next
        ' time.
        RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle1.rtf", RichTextBoxStreamType.RichText)
        RichTextBox2.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle2.rtf", RichTextBoxStreamType.RichText)
        RichTextBox3.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle3.rtf", RichTextBoxStreamType.RichText)
        RichTextBox4.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle4.rtf", RichTextBoxStreamType.RichText)


        ' Empty boxes skip rendering, so their older PNG files and FormB09 pictures are left as
        ' they were.
        If RichTextBox1.Text = Nothing Then

        Else

            ' The box must be on screen at its final size, because DrawToBitmap captures it as it
            ' currently appears.
            Call SaveControlImage1(RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle1.png")

            ' FormB09.CreateImage reads the PNG just written, so this call must follow the save
            ' above.
            FormB09.PictureBox2.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle1.png")

            Dim inputfilename As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle1.png"
            Dim outputfilename As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle101.png"

            ' The PNG is reloaded from disk and not taken from the control. The source bitmap is
            ' disposed before the enlarged copy is saved to its own file.
            Dim bmpSrc As New Bitmap(inputfilename)
            ' Box 1 is enlarged five times and the other boxes twice. For example, a 200x40
            ' capture becomes 1000x200 here but 400x80 for boxes 2 to 4.
            Dim wb As Integer = bmpSrc.Width * 5
            Dim hb As Integer = bmpSrc.Height * 5
            Dim bmpDst As New Bitmap(wb, hb)

            Dim g As Graphics = Graphics.FromImage(bmpDst)
            ' Bicubic interpolation smooths the enlarged text. DrawImage stretches the source to
            ' fill the whole destination bitmap.
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(bmpSrc, 0, 0, wb, hb)
            g.Dispose()
            bmpSrc.Dispose()

            bmpDst.Save(outputfilename, System.Drawing.Imaging.ImageFormat.Png)

            bmpDst.Dispose()

        End If


        If RichTextBox2.Text = Nothing Then
        Else
            Call SaveControlImage2(RichTextBox2, "c:\weldatec-mimenix\cbpic\b09\TextTitle2.png")

            FormB09.PictureBox3.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle2.png")

            Dim inputfilename2 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle2.png"
            Dim outputfilename2 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle102.png"

            Dim bmpSrc2 As New Bitmap(inputfilename2)
            ' Scale factor 2. The output goes to TextTitle102.png, next to the 1:1 TextTitle2.png
            ' shown on FormB09.
            Dim wb2 As Integer = bmpSrc2.Width * 2
            Dim hb2 As Integer = bmpSrc2.Height * 2
            Dim bmpDst2 As New Bitmap(wb2, hb2)

            Dim g2 As Graphics = Graphics.FromImage(bmpDst2)
            g2.InterpolationMode = InterpolationMode.HighQualityBicubic
            g2.DrawImage(bmpSrc2, 0, 0, wb2, hb2)
            g2.Dispose()
            bmpSrc2.Dispose()

            bmpDst2.Save(outputfilename2, System.Drawing.Imaging.ImageFormat.Png)

            bmpDst2.Dispose()

        End If

        If RichTextBox3.Text = Nothing Then
        Else

            Call SaveControlImage3(RichTextBox3, "c:\weldatec-mimenix\cbpic\b09\TextTitle3.png")

            FormB09.PictureBox4.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle3.png")

            Dim inputfilename3 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle3.png"
            Dim outputfilename3 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle103.png"

            Dim bmpSrc3 As New Bitmap(inputfilename3)
            Dim wb3 As Integer = bmpSrc3.Width * 2
            Dim hb3 As Integer = bmpSrc3.Height * 2
            Dim bmpDst3 As New Bitmap(wb3, hb3)

            Dim g3 As Graphics = Graphics.FromImage(bmpDst3)
            g3.InterpolationMode = InterpolationMode.HighQualityBicubic
            g3.DrawImage(bmpSrc3, 0, 0, wb3, hb3)
            g3.Dispose()
            bmpSrc3.Dispose()

            bmpDst3.Save(outputfilename3, System.Drawing.Imaging.ImageFormat.Png)
            bmpDst3.Dispose()

        End If

        If RichTextBox4.Text = Nothing Then
        Else

            Call SaveControlImage4(RichTextBox4, "c:\weldatec-mimenix\cbpic\b09\TextTitle4.png")

            FormB09.PictureBox5.BackgroundImage = FormB09.CreateImage("c:\weldatec-mimenix\cbpic\b09\TextTitle4.png")

            Dim inputfilename4 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle4.png"
            Dim outputfilename4 As String = "c:\weldatec-mimenix\cbpic\b09\TextTitle104.png"

            Dim bmpSrc4 As New Bitmap(inputfilename4)
            Dim wb4 As Integer = bmpSrc4.Width * 2
            Dim hb4 As Integer = bmpSrc4.Height * 2
            Dim bmpDst4 As New Bitmap(wb4, hb4)

            Dim g4 As Graphics = Graphics.FromImage(bmpDst4)
            g4.InterpolationMode = InterpolationMode.HighQualityBicubic
            g4.DrawImage(bmpSrc4, 0, 0, wb4, hb4)
            g4.Dispose()
            bmpSrc4.Dispose()
            bmpDst4.Save(outputfilename4, System.Drawing.Imaging.ImageFormat.Png)
            bmpDst4.Dispose()
        End If

        ' Closing comes only after every enabled PNG is written, so a failing save or load stops
        ' the handler before this line.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs on MouseDown for any mouse button, not on Click. FontDialog1 is shared by all four
    ''' boxes and is reloaded from the current box's selection before each use.
    ''' </summary>
    Private Sub Edit_Font_Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Font_Button1.MouseDown

        ' With no selected text, the user gets a beep and a prompt to select the characters to
        ' edit, and no dialog opens.
        If RichTextBox1.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            '色を表示しない
            FontDialog1.ShowColor = False
            '初期のフォントを選択されたものにする
            FontDialog1.Font = RichTextBox1.SelectionFont
            ' ShowColor is off, so the dialog cannot change this color. It only carries the
            ' selection's color back out unchanged.
            FontDialog1.Color = RichTextBox1.SelectionColor
            'ダイアログを表示する
            Dim result As DialogResult = FontDialog1.ShowDialog()
            'OKボタンが選択されたとき選択されたフォントとカラーを返す
            If result = DialogResult.OK Then
                RichTextBox1.SelectionFont = FontDialog1.Font
                ' SelectionColor is Color.Empty when the selection mixes colors. In that case the
                ' color is not written back, so each character keeps its own color and only the
                ' font changes.
                If Not RichTextBox1.SelectionColor.IsEmpty Then RichTextBox1.SelectionColor = FontDialog1.Color
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as box 1, applied to RichTextBox2.
    ''' </summary>
    Private Sub Edit_Font_Button2_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Font_Button2.MouseDown

        If RichTextBox2.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            FontDialog1.ShowColor = False
            FontDialog1.Font = RichTextBox2.SelectionFont
            FontDialog1.Color = RichTextBox2.SelectionColor
            Dim result As DialogResult = FontDialog1.ShowDialog()
            If result = DialogResult.OK Then
                RichTextBox2.SelectionFont = FontDialog1.Font
                If Not RichTextBox2.SelectionColor.IsEmpty Then RichTextBox2.SelectionColor = FontDialog1.Color
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same flow as box 1, applied to RichTextBox3.
    ''' </summary>
    Private Sub Edit_Font_Button3_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Font_Button3.MouseDown

        If RichTextBox3.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            FontDialog1.ShowColor = False
            FontDialog1.Font = RichTextBox3.SelectionFont
            FontDialog1.Color = RichTextBox3.SelectionColor
            Dim result3 As DialogResult = FontDialog1.ShowDialog()
            If result3 = DialogResult.OK Then
                RichTextBox3.SelectionFont = FontDialog1.Font
                If Not RichTextBox3.SelectionColor.IsEmpty Then RichTextBox3.SelectionColor = FontDialog1.Color
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as box 1, applied to RichTextBox4.
    ''' </summary>
    Private Sub Edit_Font_Button4_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Font_Button4.MouseDown

        If RichTextBox4.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            FontDialog1.ShowColor = False
            FontDialog1.Font = RichTextBox4.SelectionFont
            FontDialog1.Color = RichTextBox4.SelectionColor
            Dim result4 As DialogResult = FontDialog1.ShowDialog()
            If result4 = DialogResult.OK Then
                RichTextBox4.SelectionFont = FontDialog1.Font
                If Not RichTextBox4.SelectionColor.IsEmpty Then RichTextBox4.SelectionColor = FontDialog1.Color
            End If
        End If


    End Sub
    ''' <summary>
    ''' Applies one ColorDialog1 color to the whole selection of RichTextBox1, replacing any mix of
    ''' colors. ColorDialog1 is shared by all four boxes, so it opens on the last color picked in
    ''' any of them.
    ''' </summary>
    Private Sub Edit_Color_Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Color_Button1.MouseDown

        If RichTextBox1.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            '色の参照ボタンをおした場合
            Dim result As DialogResult = ColorDialog1.ShowDialog
            '色の参照を押してOKボタンをおした場合テキストの色をかえる
            If result = DialogResult.OK Then
                ' A selection of length zero gets no color. The earlier text check already ensures
                ' a selection exists before the dialog opens.
                If RichTextBox1.SelectionLength > 0 Then
                    RichTextBox1.SelectionColor = ColorDialog1.Color
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same color flow, applied to RichTextBox2.
    ''' </summary>
    Private Sub Edit_Color_Button2_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Color_Button2.MouseDown

        If RichTextBox2.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            Dim result As DialogResult = ColorDialog1.ShowDialog
            If result = DialogResult.OK Then
                If RichTextBox2.SelectionLength > 0 Then
                    RichTextBox2.SelectionColor = ColorDialog1.Color
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same color flow, applied to RichTextBox3.
    ''' </summary>
    Private Sub Edit_Color_Button3_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Color_Button3.MouseDown

        If RichTextBox3.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            '色の参照ボタンをおした場合
            Dim result As DialogResult = ColorDialog1.ShowDialog
            '色の参照を押してOKボタンをおした場合テキストの色をかえる
            If result = DialogResult.OK Then
                If RichTextBox3.SelectionLength > 0 Then

                    RichTextBox3.SelectionColor = ColorDialog1.Color

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same color flow, applied to RichTextBox4. Like the other edit buttons, it reacts on
    ''' MouseDown.
    ''' </summary>
    Private Sub Edit_Color_Button4_MouseDown(sender As Object, e As MouseEventArgs) Handles Edit_Color_Button4.MouseDown

        If RichTextBox4.SelectedText = "" Then
            Beep()
            MsgBox("編集する文字を範囲選択してください。")

        Else

            '色の参照ボタンをおした場合
            Dim result As DialogResult = ColorDialog1.ShowDialog
            '色の参照を押してOKボタンをおした場合テキストの色をかえる
            If result = DialogResult.OK Then
                If RichTextBox4.SelectionLength > 0 Then

                    RichTextBox4.SelectionColor = ColorDialog1.Color

                End If
            End If
        End If

    End Sub

End Class
