''' <summary>
''' Builds a title banner from the shared FormBc02 rich text box and prints it with a picture and a
''' credit line. On load, Start sizes and centres the text box, then saves its rendering as PNG and
''' its content as RTF. It copies both to the TextTitle files, which the print handler reads back.
''' Clicking PictureBox0 reopens FormBc02 at the same size so the banner can be edited. PrintPage
''' draws the banner, PictureBox1's background image and Form2's credit on one page.
''' </summary>
Public Class FormP08
    Dim intMove As Integer
    Dim intDelete As Integer
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False
    Dim intDrag As Integer
    Dim strFilePic As String
    Dim strPath0 As String
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    Public strRGB(2) As String
    Public ImageFileName(2) As String

    ''' <summary>
    ''' ファイルから画像を生成する.
    ''' </summary>
    ''' <param name="filename">画像ファイル名.</param>
    ''' <returns>生成した画像オブジェクトを返す.</returns>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        'ストリームとしてファイルを開く
        Dim stream As New System.IO.FileStream( _
            filename, _
            System.IO.FileMode.Open, _
            System.IO.FileAccess.Read)
        '画像 ファイル オブジェクトを生成
        Dim streamImage As Image = System.Drawing.Image.FromStream(stream)
        ' The image is copied into a new Bitmap so that it no longer depends on the stream, which
        ' is closed next. The file is then released when the method returns.
        Dim image As Image = New Bitmap(streamImage)
        streamImage.Dispose()
        'ストリームを閉じる
        stream.Close()

        Return image
    End Function

    Public Sub ImageDelete()

        ' The shown image is disposed before the reference is cleared so that its resources are
        ' freed at once. The counters are then reset, and intDrag is set to 1.
        If PictureBox0.Image IsNot Nothing Then
            PictureBox0.Image.Dispose()
            PictureBox0.Image = Nothing
        End If
        Dim intDummy As Integer = 0
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    Public Sub GetimgFileName()
        intDrag = 1
        ' The address is the settings folder plus "png_files/" plus the clipboard text. If the
        ' combined string is not an absolute URI, New Uri throws.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" + My.Computer.Clipboard.GetText()
        strFilePic = strPath0 & "pic.png"
        Dim client As System.Net.WebClient = Nothing
        ' ダウロード先のURI
        Dim targetUri As New Uri(wvFaleName)
        ' WebClientオブジェクトを生成
        client = New System.Net.WebClient()
        ' The download runs asynchronously, so pic.png may not exist yet when this returns.
        ' strPath0 is only set by Start; before Start runs, the target is just "pic.png".
        client.DownloadFileAsync(targetUri, strFilePic)
        client.Dispose()
    End Sub

    Public Sub Start()
        ' (1) フォームの初期設定
        Me.Left = 600
        Me.Top = 10
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain + "cbpic\temporary\"
        Me.BackColor = Color.FromArgb(255, 255, 255)

        FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        'テキストを作成　
        Form2.strKubun = "new"
        ' RichTextBoxのサイズを設定
        FormBc02.RichTextBox1.Width = 804

        ' This height 138 matches the one set in PictureBox0_Click, so the saved banner and the
        ' editor have the same size.
        FormBc02.RichTextBox1.Height = 138
        ' 内容を中央に揃える
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        ' LanguageOptionにUIFontsを設定
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        ' Both files are first written with a 0 suffix and then copied over the TextTitle files,
        ' overwriting them. PrintPage later loads TextTitle.png.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p08\TextTitle0.png")

        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p08\TextTitle0.rtf", RichTextBoxStreamType.RichText)

        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p08\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p08\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p08\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p08\TextTitle.png", True)

    End Sub

    Public Sub CheckPic()
        ' When slot 1 holds a name and PictureBox1 shows no image, the name moves down to slot 0.
        ' Both conditions are evaluated, because the code uses And.
        If ImageFileName(1) <> "" And PictureBox1.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""
        End If
    End Sub

    Public Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim intbase As Integer = 212
        Dim intBusu As Integer = 212
        Dim intData(2) As Integer
        Dim rawImage As Image = Nothing
        Dim f As Single
        Dim f_left As Single
        Dim hdr As Single
        Dim intBor As Single


        ' A PDF flag of "1" shifts the banner, the picture and the credit 15 units to the right.
        If Form2.TextBox_PDF.Text = "1" Then
            intBor = 15
        Else
            intBor = 0
        End If

        f_left = 0 + intBor

        hdr = 0


        Dim f_y As Single = 1.3
        Dim f_x As Single = 1.3
        ' Both factors are 1.3, so a 300x200 picture box prints at 390x260.
        Dim bg_w As Single = PictureBox1.Width * f_y
        Dim bg_h As Single = PictureBox1.Height * f_x
        Dim SB As New SolidBrush(Color.FromArgb(255, 255, 255))

        e.Graphics.FillRectangle(SB, 0, 0, 600, 400)
        SB.Dispose()

        ' バナー?描画
        Dim img0 As Image = Image.FromFile("c:\weldatec-mimenix\cbpic\p08\TextTitle.png")
        ' The banner is stretched to 500x86 at y 20, so it ends at y 106, above the picture at y
        ' 115.
        e.Graphics.DrawImage(img0, f_left + 30, hdr + 20, 500, 86)
        rawImage = PictureBox1.BackgroundImage
        If Not (rawImage Is Nothing) Then
            e.Graphics.DrawImage(rawImage, f_left + 55, hdr + 115, bg_w, bg_h)
        End If
        ' Disposing the banner releases TextTitle.png, so that Start can overwrite it on a later
        ' run.
        img0.Dispose()
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + intBor, 345)

        ' The output is always a single page.
        e.HasMorePages = False
    End Sub

    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 138
        FormBc02.Show()
    End Sub

    Private Sub FormP08_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing
        ' Start must run before ImageDelete so that the banner files exist before any printing.
        Start()
        ImageDelete()
    End Sub

End Class
