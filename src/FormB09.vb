''' <summary>
''' Builds a printable card layout from five text slots: a title and four fields, all edited in the
''' shared rich text box on FormBc02 and stored as a PNG snapshot plus an RTF file in the b09
''' picture folder. Loading clears that box and calls Start, which seeds every slot's files from the
''' box and uses Form2.strKubun to decide whether later clicks apply default fonts. Clicking a
''' slot's picture box sizes and aligns the shared box for that slot, records the slot in
''' intB09kubun, and shows FormBc02. Printing reads the slot PNGs back from disk and draws them over
''' PictureBox1's background, so Start must run before the first print or Image.FromFile finds no
''' files.
''' </summary>
Public Class FormB09
    ''' <summary>
    ''' The click handlers assign string literals such as "1" here, which Visual Basic converts to
    ''' these integers.
    ''' </summary>
    Public intB09kubun As Integer '0:なし、1:行事名、2:2:行事住所、3:保護者名1、4.日時


    ''' <summary>
    ''' Image.FromStream needs its stream open for the image's whole lifetime, so the loaded image
    ''' is copied into a new Bitmap; the source and stream can then be closed and the file is left
    ''' unlocked.
    ''' </summary>
    Public Shared Function CreateImage(filename As String) As Image
        Dim fs As New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function

    ''' <summary>
    ''' Each holds "new" or an empty string, set by Start; the matching click handler applies its
    ''' default font only while its value is "new".
    ''' </summary>
    Public strB09txt1 As String
    Public strB09txt2 As String
    Public strB09txt3 As String
    Public strB09txt4 As String

    Sub Start()

        Me.Left = 600
        Me.Top = 10


        ' In "new" mode every slot is marked for default formatting; otherwise the box keeps
        ' whatever font it already has.
        If Form2.strKubun = "new" Then
            strB09txt1 = "new"
            strB09txt2 = "new"
            strB09txt3 = "new"
            strB09txt4 = "new"
        Else
            strB09txt1 = ""
            strB09txt2 = ""
            strB09txt3 = ""
            strB09txt4 = ""
        End If

        PictureBox0.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox2.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox3.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox4.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox5.BackColor = Color.FromArgb(255, 255, 255)

        ' Center alignment is set before the first snapshot, so the title files are captured
        ' centered; the slot click handlers later switch to left alignment.
        FormBc02.RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' Each block writes the same box content to a TextTitle0N working pair, then copies it
        ' over TextTitleN, the name the print handler reads. When called from Load, the box was
        ' just emptied, so every slot starts as an image of the empty box.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        ' The True argument lets the copy overwrite; otherwise a second run would throw because
        ' the destination already exists.
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b09\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b09\TextTitle.png", True)
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle01.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle01.rtf", RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle01.rtf", "c:\weldatec-mimenix\cbpic\b09\TextTitle1.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle01.png", "c:\weldatec-mimenix\cbpic\b09\TextTitle1.png", True)

        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle02.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle02.rtf", RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle02.rtf", "c:\weldatec-mimenix\cbpic\b09\TextTitle2.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle02.png", "c:\weldatec-mimenix\cbpic\b09\TextTitle2.png", True)

        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle03.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle03.rtf", RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle03.rtf", "c:\weldatec-mimenix\cbpic\b09\TextTitle3.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle03.png", "c:\weldatec-mimenix\cbpic\b09\TextTitle3.png", True)

        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b09\TextTitle04.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b09\TextTitle04.rtf", RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle04.rtf", "c:\weldatec-mimenix\cbpic\b09\TextTitle4.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b09\TextTitle04.png", "c:\weldatec-mimenix\cbpic\b09\TextTitle4.png", True)

    End Sub
    Private Sub FormB09_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The box is cleared before Start so the seeded slot files hold no text left from earlier
        ' editing.
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing

        intB09kubun = "0"
        Start()

    End Sub
    ''' <summary>
    ''' Slot 0 is the title; the box keeps its current size, font and alignment from the last slot
    ''' edited.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click

        intB09kubun = "0"
        FormBc02.Show()

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

        ' The box is resized to this slot's shape before showing, so the edited area fits the
        ' slot's place on the card.
        intB09kubun = "1"
        FormBc02.RichTextBox1.Width = 495
        FormBc02.RichTextBox1.Height = 90
        If strB09txt1 = "new" Then
            FormBc02.RichTextBox1.Font = New Font("MS UI Gothic", 40)
        End If
        FormBc02.RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
        FormBc02.Show()
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click

        intB09kubun = "2"
        FormBc02.RichTextBox1.Width = 651
        FormBc02.RichTextBox1.Height = 99
        If strB09txt2 = "new" Then
            FormBc02.RichTextBox1.Font = New Font("MS UI Gothic", 20)
            ' For slot 2 in "new" mode, the text is also replaced by the postal mark, discarding
            ' whatever was in the shared box.
            FormBc02.RichTextBox1.Text = "〒"
        End If
        FormBc02.RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
        FormBc02.Show()

    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click

        intB09kubun = "3"
        FormBc02.RichTextBox1.Width = 423
        FormBc02.RichTextBox1.Height = 90
        If strB09txt3 = "new" Then
            FormBc02.RichTextBox1.Font = New Font("MS UI Gothic", 30)
        End If
        FormBc02.RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
        FormBc02.Show()

    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click

        intB09kubun = "4"
        FormBc02.RichTextBox1.Width = 495
        FormBc02.RichTextBox1.Height = 90
        If strB09txt4 = "new" Then
            FormBc02.RichTextBox1.Font = New Font("MS UI Gothic", 30)
        End If
        FormBc02.RichTextBox1.SelectionAlignment = Windows.Forms.HorizontalAlignment.Left
        FormBc02.Show()

    End Sub
    ''' <summary>
    ''' Coordinates are in the Graphics object's page units, and X is a horizontal margin shared by
    ''' every element, so all elements shift together.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage


        Dim PageHeight As Integer = 228
        Dim PageWidth As Integer = 228

        Dim bm_back_png1 As Image
        Dim X, X1, X2, Y As Single
        Dim YY As Single


        ' When Form2's PDF box holds "1", everything is shifted 15 units right; any other value
        ' prints with no shift.
        If Form2.TextBox_PDF.Text = "1" Then
            X = 0 + 15
        Else
            X = 0
        End If

        X1 = X + 293.0!
        X2 = X + 543.0!

        Y = 0
        YY = 600

        Dim img_kaizou As Single = 850

        Dim bm_back_width As Single
        Dim bm_back_height As Single

        Dim m_Width As Single
        Dim m_Height As Single

        m_Width = 1.8!
        m_Height = 1.8

        ' The background is scaled 1.8 times the on-screen box; a 400 by 300 PictureBox1, for
        ' example, prints as 720 by 540 starting at (X+45, 50).
        bm_back_width = Me.PictureBox1.Width * m_Width
        bm_back_height = Me.PictureBox1.Height * m_Height

        bm_back_png1 = Me.PictureBox1.BackgroundImage

        ' With no background image the slots print alone on a blank page.
        If Not bm_back_png1 Is Nothing Then
            e.Graphics.DrawImage(bm_back_png1, X + 45, Y + 50, bm_back_width, bm_back_height)
        End If
        Dim myImage As Image

        ' Each image is disposed right after drawing so its file is not locked and Start can
        ' overwrite it on the next run.
        myImage = Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b09\TextTitle1.png")
        e.Graphics.DrawImage(myImage, X + 450, Y + 90, 268, 49)
        myImage.Dispose()

        myImage = Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b09\TextTitle2.png")
        e.Graphics.DrawImage(myImage, X + 330, Y + 190, 361, 55)
        myImage.Dispose()

        myImage = Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b09\TextTitle3.png")
        e.Graphics.DrawImage(myImage, X + 480, Y + 295, 227, 49)
        myImage.Dispose()

        myImage = Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b09\TextTitle4.png")
        e.Graphics.DrawImage(myImage, X + 410, Y + 400, 289, 53)
        myImage.Dispose()


        ' The title snapshot is stretched to a 720 by 140 area near the foot of the page, below
        ' the four slot images.
        myImage = Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b09\TextTitle.png")
        e.Graphics.DrawImage(myImage, X + 33, Y + 900, 720, 140)
        myImage.Dispose()

        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, X + 400, 1100)

        ' The layout fits one page, so printing stops after this call.
        e.HasMorePages = False

    End Sub

End Class
