' Lays out a printable board of picture cells around one fixed merged picture, lets the user fill
' cells by dragging pictures in from outside or between cells, lets the user pick a frame colour
' for each cell, and prints the board as one page with a title image and a credit line. Load runs
' Start for paths, default colours and the title files, then ImageDelete to empty the cells and
' reset the colour strings. An outside drop is prepared in DragEnter, where GetimgFileName
' downloads the file named by the clipboard text to pic.png. It is finished in DragDrop, which
' loads that file into the cell and records the clipboard name in ImageFileName. A move between
' cells runs MouseDown, MouseMove's DoDragDrop, the source's QueryContinueDrag and the target's
' DragDrop, while CheckPic carries the file name across through ImageFileName(0); the colour
' handlers write "r,g,b" strings into strRGB, which PrintPage parses back into brushes.
Imports System.Drawing.Printing
Imports System.IO
''' <summary>
''' Twelve-cell board with cells 2, 3, 5 and 6 merged into one fixed picture, as FormB02 merges
''' FormB01's. PictureBox2 shows that picture over the four cells and PictureBox3 stays hidden;
''' pictures are dropped into cells 1, 4 and 7 to 12.
''' PictureBox101 to 112 are the 110 by 110 frames behind them, 8 pixels larger on every side, and a
''' frame's back colour is its cell's colour. Cell n, frame 100+n, strRGB(n) and ImageFileName(n)
''' belong together.
''' </summary>
Public Class FormB06
    ''' <summary>
    ''' MouseDown on a filled cell sets this to 1, and every MouseMove sets it back to 0, so it
    ''' stays 1 only while that cell's DoDragDrop is running; DragEnter and DragDrop read it to tell
    ''' a cell-to-cell move from an outside drop.
    ''' </summary>
    Dim intMove As Integer          ' 移動中の場合、1を設定（画像のドラッグアンドドロップ）
    Dim intDelete As Integer        ' 削除中の場合、1を設定（画像のドラッグアンドドロップ）
    ''' <summary>
    ''' Full download address: the CatalogueFolder setting, then "png_files/", then the clipboard
    ''' text. GetimgFileName builds it, and an outside drop clears it.
    ''' </summary>
    Dim wvFaleName As String
    ''' <summary>
    ''' Set only by MouseDown on a cell that holds a picture, and cleared by the next MouseMove, so
    ''' one press starts at most one drag.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' GetimgFileName and ImageDelete set this to 1; an outside drop sets it to 0, so a second drop
    ''' with no new DragEnter takes neither DragDrop path.
    ''' </summary>
    Dim intDrag As Integer          ' DragDrop中の場合、１を設定
    ''' <summary>
    ''' Path of pic.png in the temporary folder: the download target of GetimgFileName and the file
    ''' an outside drop loads.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' Temporary folder, set only in Start; GetimgFileName and the DragDrop handlers build paths
    ''' from it, so Start must have run, as Load ensures.
    ''' </summary>
    Dim strPath0 As String
    ''' <summary>
    ''' Path of the per-cell round-trip file that a DragDrop deletes as its last step.
    ''' </summary>
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Slot 0 is the page background and slots 1 to 12 are the cells, each as "r,g,b" text.
    ''' PrintPage splits that text at its first and last comma, so every value stored here must have
    ''' exactly two commas.
    ''' </summary>
    Public strRGB(13) As String
    ''' <summary>
    ''' Slot 0 is not a cell: CheckPic uses it to carry a moved picture's name from the source cell
    ''' to the target.
    ''' </summary>
    Public ImageFileName(13) As String  '画像のファイル名
    'Imageオブジェクトを返すメソッド
    Public Shared Function CreateImage(ByVal filename As String) As Image
        'ファイルパスからFileStreamを作成
        Dim fs As New System.IO.FileStream(filename, _
            System.IO.FileMode.Open, System.IO.FileAccess.Read)
        'FileStreamからImageを作成
        Dim src As Image = Image.FromStream(fs)
        ' Copying into a new Bitmap detaches the pixels from the stream, because an Image made by
        ' FromStream needs its stream open for its whole life. After this, fs can be closed and
        ' the file deleted while img stays usable. A missing file makes the FileStream constructor
        ' throw before anything is opened.
        Dim img As Image = New Bitmap(src)
        ' Only the copy is returned, so the stream-bound original is freed at once.
        src.Dispose()
        'ファイルを閉じる
        fs.Close()

        Return img
    End Function
    '画像と表示文字の削除
    Public Sub ImageDelete()
        ' Each picture is disposed before the box is cleared, so its GDI+ memory is freed now and
        ' not at garbage collection; boxes 1 to 4 and 7 to 12 are covered.
        If Not PictureBox1.Image Is Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        ' Only the Image is cleared here; the merged picture that PrintPage prints is
        ' PictureBox2's BackgroundImage, and it stays.
        If Not PictureBox2.Image Is Nothing Then
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If Not PictureBox3.Image Is Nothing Then
            PictureBox3.Image.Dispose()
            PictureBox3.Image = Nothing
        End If
        If Not PictureBox4.Image Is Nothing Then
            PictureBox4.Image.Dispose()
            PictureBox4.Image = Nothing
        End If
        If Not PictureBox7.Image Is Nothing Then
            PictureBox7.Image.Dispose()
            PictureBox7.Image = Nothing
        End If
        If Not PictureBox8.Image Is Nothing Then
            PictureBox8.Image.Dispose()
            PictureBox8.Image = Nothing
        End If
        If Not PictureBox9.Image Is Nothing Then
            PictureBox9.Image.Dispose()
            PictureBox9.Image = Nothing
        End If
        If Not PictureBox10.Image Is Nothing Then
            PictureBox10.Image.Dispose()
            PictureBox10.Image = Nothing
        End If
        If Not PictureBox11.Image Is Nothing Then
            PictureBox11.Image.Dispose()
            PictureBox11.Image = Nothing
        End If
        If Not PictureBox12.Image Is Nothing Then
            PictureBox12.Image.Dispose()
            PictureBox12.Image = Nothing
        End If
        ' Resets slots 0 to 12. The grey 210,210,210 is the frames' back colour that Start sets.
        For i = 0 To 12
            Me.ImageFileName(i) = ""
            ' Only the strings are reset; the frames' BackColor keeps any colour picked earlier.
            strRGB(i) = "210,210,210"
        Next i
        ' Slot 0 is the page background PrintPage fills, so it becomes white after the loop. Load
        ' calls this after Start, so these values replace Start's: slot 0 ends at 255 instead of
        ' 250, and slots 5 and 6 end grey.
        strRGB(0) = "255,255,255"
        ' Leaves the drag flags idle with intDrag 1, the state in which the next outside drop
        ' loads pic.png.
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Every cell's DragEnter calls this, so the picture named by the clipboard text is fetched
    ''' into pic.png before the DragDrop that loads it. The download runs on the UI thread each time
    ''' the pointer enters a cell, moves between cells included.
    ''' </summary>
    Public Sub GetimgFileName()
        Dim myWebClient As System.Net.WebClient = Nothing
        intDrag = 1
        ' Nothing is inserted between the setting and "png_files/", so the setting must end with a
        ' separator for the joined text to form a valid path.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText()
        ' strPath0 is empty until Start has run; Load calls Start before any drag can reach this.
        strFilePic = strPath0 & "pic.png"
        ' The Uri constructor throws on text that is not an absolute address; that happens before
        ' the Try, so the error leaves DragEnter uncaught.
        Dim myUri As New Uri("" & wvFaleName & "")
        myWebClient = New System.Net.WebClient()
        ' DownloadFile returns once pic.png has been written, so a DragDrop reads the file for
        ' this drag. A failed download is not reported here, and the drop then finds no pic.png.
        Try
            myWebClient.DownloadFile(myUri, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        ' Reached after a WebException too, because the empty Catch swallows it.
        myWebClient.Dispose()
    End Sub
    ''' <summary>
    ''' Places the form at a fixed screen spot, sets the folder paths, enables drops on the eight
    ''' free cells, sets default colours and writes the title files that PrintPage reads.
    ''' </summary>
    Public Sub Start()
        Me.Left = 600
        Me.Top = 10
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        ' Only cells 1, 4 and 7 to 12 accept drops; the merged area of cells 2, 3, 5 and 6 has no
        ' drop handlers.
        PictureBox1.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox7.AllowDrop = True
        PictureBox8.AllowDrop = True
        PictureBox9.AllowDrop = True
        PictureBox10.AllowDrop = True
        PictureBox11.AllowDrop = True
        PictureBox12.AllowDrop = True

        ' Joining integers with & gives text such as "250,250,250", the form PrintPage splits at
        ' its commas; Load's later ImageDelete replaces these defaults.
        strRGB(0) = 250 & "," & 250 & "," & 250
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210
        ' Slots 5 and 6 are not printed on their own: the merged frame uses slot 2's colour.
        strRGB(5) = 255 & "," & 255 & "," & 255
        strRGB(6) = 255 & "," & 255 & "," & 255
        strRGB(7) = 210 & "," & 210 & "," & 210
        strRGB(8) = 210 & "," & 210 & "," & 210
        strRGB(9) = 210 & "," & 210 & "," & 210
        strRGB(10) = 210 & "," & 210 & "," & 210
        strRGB(11) = 210 & "," & 210 & "," & 210
        strRGB(12) = 210 & "," & 210 & "," & 210
        ' White form and title text background.
        Me.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        FormBc01.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        ' Frame colours match the 210 grey in strRGB, so the screen and the printout start out
        ' alike.
        PictureBox101.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox102.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox104.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox107.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox108.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox109.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox110.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox111.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox112.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)

        Form2.strKubun = "new"
        ' Centred alignment and UI fonts are set on FormBc02's text box before it is saved to the
        ' title files below.
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        'RichTextBox1の内容を保存
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b06\TextTitle0.png")
        ' The folder c:\weldatec-mimenix\cbpic\b06 must exist, or SaveFile and File.Copy throw.
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b06\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        ' The copies give PrintPage a TextTitle.png and TextTitle.rtf from load onward; Overwrite
        ' True lets each run replace the previous files.
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b06\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b06\TextTitle.rtf", True) '第3引数にTrueを指定し、上書きする
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b06\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b06\TextTitle.png", True) '第3引数にTrueを指定し、上書きする

    End Sub
    ''' <summary>
    ''' Finds the cell a move has just emptied: its name is still set but its picture is gone.
    ''' CheckPic hands that name to slot 0 and clears it in the cell. Example: moving from cell 4 to
    ''' cell 9, the source's QueryContinueDrag has cleared PictureBox4.Image, so here slot 0 gets
    ''' ImageFileName(4) and slot 4 becomes "", and cell 9's DragDrop then copies slot 0 into slot
    ''' 9.
    ''' </summary>
    Public Sub CheckPic()
        ' Reset first, so a name from an earlier call never carries over; if no cell qualifies,
        ' slot 0 stays "".
        ImageFileName(0) = ""
        ' When several cells qualify, every one of them is cleared and the last in the order 1, 2,
        ' 3, 4, 7 to 12 ends in slot 0.
        If ImageFileName(1) <> "" And PictureBox1.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""
        End If
        If ImageFileName(2) <> "" And PictureBox2.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(2)
            ImageFileName(2) = ""
        End If
        If ImageFileName(3) <> "" And PictureBox3.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(3)
            ImageFileName(3) = ""
        End If
        If ImageFileName(4) <> "" And PictureBox4.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(4)
            ImageFileName(4) = ""
        End If
        If ImageFileName(7) <> "" And PictureBox7.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(7)
            ImageFileName(7) = ""
        End If
        If ImageFileName(8) <> "" And PictureBox8.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(8)
            ImageFileName(8) = ""
        End If
        If ImageFileName(9) <> "" And PictureBox9.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(9)
            ImageFileName(9) = ""
        End If
        If ImageFileName(10) <> "" And PictureBox10.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(10)
            ImageFileName(10) = ""
        End If
        If ImageFileName(11) <> "" And PictureBox11.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(11)
            ImageFileName(11) = ""
        End If
        If ImageFileName(12) <> "" And PictureBox12.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(12)
            ImageFileName(12) = ""
        End If
    End Sub
    ''' <summary>
    ''' Replaces a box's Image: the new image is assigned before the old one is disposed, so the box
    ''' never paints a disposed image. Called with no image, it empties the box and frees the old
    ''' picture. Being Shared and taking the box as an argument, it touches no form fields.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim myImage As Image = .Image
            If (Not myImage Is Nothing) Then
                .Image = newImage
                myImage.Dispose()
                myImage = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub

    ''' <summary>
    ''' Order matters here: the title text is emptied first, so the title files that Start writes
    ''' come from an empty text box, and ImageDelete runs after Start, so its colour strings win.
    ''' </summary>
    Private Sub FormB06_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing

        ' Start must come first: it sets strPath0 and the paths that the download and drop code
        ' need.
        Call Start()
        Call ImageDelete()
    End Sub

    ''' <summary>
    ''' Draws the single page in this order: background, title, then for each cell its coloured
    ''' frame followed by its picture or white. The merged picture sits in its own frame, and the
    ''' credit line comes last. Frame colours come from strRGB, cell pictures from each box's Image,
    ''' and the merged picture from PictureBox2's BackgroundImage.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As System.Object, _
        ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim myImage1 As Drawing.Image
        Dim myImage2 As Drawing.Image
        Dim myImage4 As Drawing.Image
        Dim myImage7 As Drawing.Image
        Dim myImage8 As Drawing.Image
        Dim myImage9 As Drawing.Image
        Dim myImage10 As Drawing.Image
        Dim myImage11 As Drawing.Image
        Dim myImage12 As Drawing.Image

        Dim strSPACE2 As Single
        Dim strSPACE3 As Single
        Dim strMidX As Single
        Dim strMaxX As Single
        Dim strMoveY As Single
        Dim strMoveY2 As Single
        Dim strSPACE As Single
        Dim strMaxY As Single

        ' Printed frame size; the picture goes 6 in from the frame's corner.
        Dim maxW As Integer = 206
        Dim maxH As Integer = 206

        Dim imageWidth As Single
        Dim imageHeight As Single

        Dim red As Integer, green As Integer, blue As Integer
        Dim cr(2) As Integer

        ' Form2's PDF switch shifts every column and the credit 15 to the right; rows do not move.
        If Form2.TextBox_PDF.Text = "1" Then
            strSPACE2 = 15
        Else
            strSPACE2 = 0
        End If
        ' Frame left edges are these values minus 10: 47, 294 and 541, each 206 wide, giving
        ' columns 47 to 253, 294 to 500 and 541 to 747. With the PDF switch on, each is 15 further
        ' right.
        strSPACE3 = 57 + strSPACE2
        strMidX = 304 + strSPACE2
        strMaxX = 551 + strSPACE2
        ' Row offsets: frame tops land at 180, 415, 645 and 875 after the +180 below, each 206
        ' tall; the second row is the lower half of the merged frame, with cell 4 beside it.
        strMoveY = 0
        strMoveY2 = 235
        strSPACE = 465
        strMaxY = 695

        ' Every cell is sized from PictureBox1, so all cells must match its size. Example: a
        ' 94-pixel cell gives 94 × 2.07 = 194.58, which fits inside the 206 frame at the 6 inset
        ' with about 5 left on the far side.
        Dim resizeFactor As Single = 2.07
        Dim resizeFactorH As Single = 2.07   ' 縦のサイズ調整
        imageWidth = PictureBox1.Width * resizeFactor
        imageHeight = PictureBox1.Height * resizeFactorH

        '塗る
        cr(1) = strRGB(0).IndexOf(",")
        cr(2) = strRGB(0).LastIndexOf(",")
        Dim test As Integer = strRGB(0).Length

        ' Implicit text-to-Integer conversion; a value with fewer than two commas gives Mid a
        ' negative length, and a non-number fails to convert, so either one throws and the page is
        ' not printed.
        red = Mid(strRGB(0), 1, cr(1))
        green = Mid(strRGB(0), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(0), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush As New SolidBrush(Color.FromArgb(red, green, blue))
        ' 1500 by 2150 covers the whole page area and more, so nothing of the paper's own colour
        ' shows.
        e.Graphics.FillRectangle(blueBrush, 0, 0, 1500, 2150)
        blueBrush.Dispose()

        Dim Imgtitle As Drawing.Image
        ' FromFile keeps TextTitle.png open until the Dispose after all cells are drawn; a missing
        ' file throws here and nothing else is printed.
        Imgtitle = Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b06\TextTitle.png")

        ' Title band at x 47, or 62 with the PDF shift, y 30, 724 by 140, above the first row of
        ' frames at 180.
        e.Graphics.DrawImage(Imgtitle, strSPACE3 - 10, strMoveY + 30, 724, 140)

        '塗る
        cr(1) = strRGB(1).IndexOf(",")
        cr(2) = strRGB(1).LastIndexOf(",")
        test = strRGB(1).Length

        red = Mid(strRGB(1), 1, cr(1))
        green = Mid(strRGB(1), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(1), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush1 As New SolidBrush(Color.FromArgb(red, green, blue))
        ' Frame first, then the picture on top, so the frame colour shows as the 6-wide border
        ' around a picture.
        e.Graphics.FillRectangle(blueBrush1, strSPACE3 - 10, strMoveY + 180, maxW, maxH)
        blueBrush1.Dispose()
        myImage1 = PictureBox1.Image
        If Not myImage1 Is Nothing Then
            e.Graphics.DrawImage(myImage1, strSPACE3 - 4, strMoveY + 186, imageWidth, imageHeight)
        Else
            ' An empty cell is painted white over its whole frame, so its frame colour does not
            ' print at all.
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strSPACE3 - 10, strMoveY + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        '塗る
        cr(1) = strRGB(2).IndexOf(",")
        cr(2) = strRGB(2).LastIndexOf(",")
        test = strRGB(2).Length

        red = Mid(strRGB(2), 1, cr(1))
        green = Mid(strRGB(2), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(2), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush2 As New SolidBrush(Color.FromArgb(red, green, blue))
        ' Cells 2, 3, 5 and 6 are one frame, from x 294 to 747 and y 180 to 621.
        e.Graphics.FillRectangle(blueBrush2, strMidX - 10, strMoveY + 180, strMaxX - strMidX + maxW, strMoveY2 - strMoveY + maxH)
        blueBrush2.Dispose()
        ' The picture in it is PictureBox2's designer BackgroundImage, not a dropped image.
        myImage2 = PictureBox2.BackgroundImage
        If Not myImage2 Is Nothing Then
            ' Inset by 6 on each side: 441 by 429 at x 300, y 186. With no designer image the
            ' merged frame stays in strRGB(2)'s colour, with no white overpaint as for empty
            ' cells.
            e.Graphics.DrawImage(myImage2, strMidX - 4, strMoveY + 186, strMaxX - strMidX + maxW - 12, strMoveY2 - strMoveY + maxH - 12)
        End If

        '塗る
        cr(1) = strRGB(4).IndexOf(",")
        cr(2) = strRGB(4).LastIndexOf(",")
        test = strRGB(4).Length

        red = Mid(strRGB(4), 1, cr(1))
        green = Mid(strRGB(4), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(4), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush4 As New SolidBrush(Color.FromArgb(red, green, blue))
        ' Cell 4 sits under cell 1 at y 415, in the left column beside the lower half of the
        ' merged frame.
        e.Graphics.FillRectangle(blueBrush4, strSPACE3 - 10, strMoveY2 + 180, maxW, maxH)
        blueBrush4.Dispose()
        myImage4 = PictureBox4.Image
        If Not myImage4 Is Nothing Then
            e.Graphics.DrawImage(myImage4, strSPACE3 - 4, strMoveY2 + 186, imageWidth, imageHeight)
        Else
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strSPACE3 - 10, strMoveY2 + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        '塗る
        cr(1) = strRGB(7).IndexOf(",")
        cr(2) = strRGB(7).LastIndexOf(",")
        test = strRGB(7).Length

        red = Mid(strRGB(7), 1, cr(1))
        green = Mid(strRGB(7), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(7), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush7 As New SolidBrush(Color.FromArgb(red, green, blue))
        ' Third row at y 645: cells 7, 8 and 9 across the three columns.
        e.Graphics.FillRectangle(blueBrush7, strSPACE3 - 10, strSPACE + 180, maxW, maxH)
        blueBrush7.Dispose()
        myImage7 = PictureBox7.Image
        If Not myImage7 Is Nothing Then
            e.Graphics.DrawImage(myImage7, strSPACE3 - 4, strSPACE + 186, imageWidth, imageHeight)
        Else
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strSPACE3 - 10, strSPACE + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        '塗る
        cr(1) = strRGB(8).IndexOf(",")
        cr(2) = strRGB(8).LastIndexOf(",")
        test = strRGB(8).Length

        red = Mid(strRGB(8), 1, cr(1))
        green = Mid(strRGB(8), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(8), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush8 As New SolidBrush(Color.FromArgb(red, green, blue))
        ' Cell 8 uses the middle column, x 294, under the merged frame, which ends at y 621.
        e.Graphics.FillRectangle(blueBrush8, strMidX - 10, strSPACE + 180, maxW, maxH)
        blueBrush8.Dispose()
        myImage8 = PictureBox8.Image
        If Not myImage8 Is Nothing Then
            e.Graphics.DrawImage(myImage8, strMidX - 4, strSPACE + 186, imageWidth, imageHeight)
        Else
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strMidX - 10, strSPACE + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        '塗る
        cr(1) = strRGB(9).IndexOf(",")
        cr(2) = strRGB(9).LastIndexOf(",")
        test = strRGB(9).Length

        red = Mid(strRGB(9), 1, cr(1))
        green = Mid(strRGB(9), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(9), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush9 As New SolidBrush(Color.FromArgb(red, green, blue))
        ' Cell 9 uses the right column, x 541.
        e.Graphics.FillRectangle(blueBrush9, strMaxX - 10, strSPACE + 180, maxW, maxH)
        blueBrush9.Dispose()
        myImage9 = PictureBox9.Image
        If Not myImage9 Is Nothing Then
            e.Graphics.DrawImage(myImage9, strMaxX - 4, strSPACE + 186, imageWidth, imageHeight)
        Else
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strMaxX - 10, strSPACE + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        '塗る
        cr(1) = strRGB(10).IndexOf(",")
        cr(2) = strRGB(10).LastIndexOf(",")
        test = strRGB(10).Length

        red = Mid(strRGB(10), 1, cr(1))
        green = Mid(strRGB(10), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(10), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush10 As New SolidBrush(Color.FromArgb(red, green, blue))
        ' Fourth row at y 875: cells 10, 11 and 12, ending at y 1081.
        e.Graphics.FillRectangle(blueBrush10, strSPACE3 - 10, strMaxY + 180, maxW, maxH)
        blueBrush10.Dispose()
        myImage10 = PictureBox10.Image
        If Not myImage10 Is Nothing Then
            e.Graphics.DrawImage(myImage10, strSPACE3 - 4, strMaxY + 186, imageWidth, imageHeight)
        Else
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strSPACE3 - 10, strMaxY + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        '塗る
        cr(1) = strRGB(11).IndexOf(",")
        cr(2) = strRGB(11).LastIndexOf(",")
        test = strRGB(11).Length

        red = Mid(strRGB(11), 1, cr(1))
        green = Mid(strRGB(11), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(11), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush11 As New SolidBrush(Color.FromArgb(red, green, blue))
        e.Graphics.FillRectangle(blueBrush11, strMidX - 10, strMaxY + 180, maxW, maxH)
        blueBrush11.Dispose()
        myImage11 = PictureBox11.Image
        If Not myImage11 Is Nothing Then
            e.Graphics.DrawImage(myImage11, strMidX - 4, strMaxY + 186, imageWidth, imageHeight)
        Else
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strMidX - 10, strMaxY + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        '塗る
        cr(1) = strRGB(12).IndexOf(",")
        cr(2) = strRGB(12).LastIndexOf(",")
        test = strRGB(12).Length

        red = Mid(strRGB(12), 1, cr(1))
        green = Mid(strRGB(12), cr(1) + 2, cr(2) - cr(1) - 1)
        blue = Mid(strRGB(12), cr(2) + 2, test - cr(2) - 1)

        Dim blueBrush12 As New SolidBrush(Color.FromArgb(red, green, blue))
        e.Graphics.FillRectangle(blueBrush12, strMaxX - 10, strMaxY + 180, maxW, maxH)
        blueBrush12.Dispose()
        myImage12 = Me.PictureBox12.Image
        If Not myImage12 Is Nothing Then
            e.Graphics.DrawImage(myImage12, strMaxX - 4, strMaxY + 186, imageWidth, imageHeight)
        Else
            Dim whiteBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(whiteBrush, strMaxX - 10, strMaxY + 180, maxW, maxH)
            whiteBrush.Dispose()
        End If

        ' Releases the title file lock taken by FromFile, so Start can overwrite TextTitle.png
        ' again.
        Imgtitle.Dispose()

        ' Credit text and font come from Form2; it is drawn at y 1100, just below the last row,
        ' and moved right with the PDF shift.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 395 + strSPACE2, 1100)

        '印刷を続ける場合はTrueを、停止する場合はFalseを設定
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Opens FormBc02, whose RichTextBox1 Start saves as the title.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.Show()
    End Sub

    ''' <summary>
    ''' Handles a drop on cell 1 in two ways. In a move between cells, it takes the dragged bitmap
    ''' and the name CheckPic carries. In an outside drop, it loads the downloaded pic.png, saves it
    ''' as Image01.png and reloads it through CreateImage into a file-free copy. Both paths end at
    ''' L0, which deletes Image01.png.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        ' Any runtime error jumps straight to L0, so the round-trip file is still deleted after a
        ' failed load or save.
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox1
            If intMove = 1 Then
                ' The bitmap comes from the drag data that the source's DoDragDrop supplied;
                ' SChangeImage frees whatever picture this cell held before.
                SChangeImage(Me.PictureBox1, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                ' By the time this cell's DragDrop runs, the source's QueryContinueDrag has
                ' already cleared the source box, so CheckPic finds it empty.
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                ' When CheckPic found no emptied cell, slot 0 is "" and this cell keeps its
                ' previous name.
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    ' intDrag is 1 here because GetimgFileName set it during this drag's
                    ' DragEnter.
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        ' FromFile keeps pic.png locked. Saving a copy, disposing the original and
                        ' reloading through CreateImage leaves the box with an image tied to no
                        ' file, so pic.png is released and Image01.png can be deleted below.
                        SChangeImage(Me.PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        ' A further drop with no new DragEnter now takes neither path.
                        intDrag = 0
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")
                        ' The clipboard is read again here, so the recorded name matches the
                        ' downloaded picture only while the clipboard text is unchanged since
                        ' DragEnter.
                        ImageFileName(1) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

' Reached both by normal flow and by the error jump, so the steps below run on every drop.
L0:

1000:
        ' PictureBox3 to 12 stay in Zoom during their DragDrop. Setting Zoom here, on every path,
        ' keeps the picture fitted into the 94 by 94 cell.
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        ' The case differs from the saved "Image01.png", but Windows file names ignore case, so
        ' this is the same file; after it is deleted, the picture exists only in memory.
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Runs when the pointer enters cell 1 during any drag; it sets the effect the drop will offer
    ''' and downloads pic.png first.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        ' Downloads before the effect is chosen, so the file is in place well before any DragDrop.
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        ' Copy is the default; an outside drag keeps it because GetimgFileName has just set
        ' intDrag to 1.
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            ' A move is accepted only when the drag data holds a bitmap, as the cell image passed
            ' to DoDragDrop does.
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on the source cell during its own drag; each action is logged to the console.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                ' Cleared, not disposed, because DoDragDrop was handed this same image object as
                ' the drag data. Releasing the button over a spot that takes no drop also reports
                ' Drop, so the cell is emptied then too, and MouseMove's CheckPic clears its name.
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Only a filled cell starts a move.
        If Not PictureBox1.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The first move after MouseDown starts the drag; any other move just resets the flags.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' DoDragDrop blocks until the drop or cancel finishes, so the target's DragDrop and
            ' the source's QueryContinueDrag have both run before CheckPic below.
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            ' After a successful move, the target has already taken the name and this finds
            ' nothing; after a drop outside any cell, it clears the emptied source's name, leaving
            ' it in slot 0.
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        ' Reset on every move, which ends the move state that MouseDown set.
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow as cell 1, using slot 4 and Image04.png as the round-trip file.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox4
            ' Zoom is set before any image arrives, so the first paint already fits the picture.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(Me.PictureBox4, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                If ImageFileName(0) <> "" Then
                    ' Cell 4 takes the moved picture's name from slot 0.
                    ImageFileName(4) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        SChangeImage(Me.PictureBox4, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Round trip through Image04.png releases the lock that FromFile holds on
                        ' pic.png.
                        PictureBox4.Image.Save(strPath0 & "Image04.png")
                        PictureBox4.Image.Dispose()
                        PictureBox4.Image = Nothing
                        PictureBox4.Image = CreateImage(strPath0 & "Image04.png")
                        ' Records the clipboard name downloaded at this drag's DragEnter.
                        ImageFileName(4) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

' Error jumps and normal flow both end here.
L0:

1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        ' Same file as the saved Image04.png, since Windows ignores case in file names.
        strPath00 = strPath0 & "image04.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Downloads pic.png on entry, then chooses Copy for an outside drag or Move for a cell bitmap.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox4.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            ' During a move, data without a bitmap is refused.
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Source side of a move out of cell 4.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                ' Emptied before the target's DragDrop runs, which lets CheckPic find this cell.
                PictureBox4.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a filled cell 4 starts a move.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        If Not PictureBox4.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' Blocks until the drop ends; the flags reset below afterwards.
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow for cell 7, the left cell of the third printed row, with slot 7 and Image07.png.
    ''' </summary>
    Private Sub PictureBox7_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox7.DragDrop
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox7
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Takes the moved bitmap and frees cell 7's previous picture.
                SChangeImage(Me.PictureBox7, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                If ImageFileName(0) <> "" Then
                    ImageFileName(7) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        SChangeImage(Me.PictureBox7, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Round trip through Image07.png, deleted at L0.
                        PictureBox7.Image.Save(strPath0 & "Image07.png")
                        PictureBox7.Image.Dispose()
                        PictureBox7.Image = Nothing
                        PictureBox7.Image = CreateImage(strPath0 & "Image07.png")
                        ' Name of the downloaded file, read from the clipboard again.
                        ImageFileName(7) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With


L0:

1000:
        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom
        ' Deleted even when an error skipped to L0.
        strPath00 = strPath0 & "image07.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' DragEnter for cell 7, with the same download and effect choice as the other cells.
    ''' </summary>
    Private Sub PictureBox7_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox7.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Source side of a move out of cell 7.
    ''' </summary>
    Private Sub PictureBox7_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox7.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a filled cell 7 starts a move.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        If Not PictureBox7.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox7_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' A move from cell 7 ends here, and CheckPic then clears any name that was left
            ' behind.
            PictureBox7.DoDragDrop(PictureBox7.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow for cell 8, the middle cell of the third row, with slot 8 and Image08.png.
    ''' </summary>
    Private Sub PictureBox8_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox8.DragDrop
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox8
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(Me.PictureBox8, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                If ImageFileName(0) <> "" Then
                    ' Slot 0 holds the name from the cell that was just emptied.
                    ImageFileName(8) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        SChangeImage(Me.PictureBox8, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Saving and reloading frees pic.png for the next download.
                        PictureBox8.Image.Save(strPath0 & "Image08.png")
                        PictureBox8.Image.Dispose()
                        PictureBox8.Image = Nothing
                        PictureBox8.Image = CreateImage(strPath0 & "Image08.png")
                        ImageFileName(8) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With


L0:

1000:
        PictureBox8.SizeMode = PictureBoxSizeMode.Zoom
        ' Round-trip file removed after every drop.
        strPath00 = strPath0 & "image08.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' DragEnter for cell 8; each entry downloads again.
    ''' </summary>
    Private Sub PictureBox8_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox8.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    Private Sub PictureBox8_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox8.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                ' Emptied at release so the target's CheckPic sees the source empty.
                PictureBox8.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown
        If Not PictureBox8.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox8_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' Drag from cell 8 with the cell's own image object as the data.
            PictureBox8.DoDragDrop(PictureBox8.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow for cell 9, the right cell of the third row, with slot 9 and Image09.png.
    ''' </summary>
    Private Sub PictureBox9_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox9.DragDrop
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox9
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(Me.PictureBox9, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                If ImageFileName(0) <> "" Then
                    ' Cell 9 takes over the carried name.
                    ImageFileName(9) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        SChangeImage(Me.PictureBox9, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Round trip through Image09.png.
                        PictureBox9.Image.Save(strPath0 & "Image09.png")
                        PictureBox9.Image.Dispose()
                        PictureBox9.Image = Nothing
                        PictureBox9.Image = CreateImage(strPath0 & "Image09.png")
                        ' Clipboard name of the picture just loaded.
                        ImageFileName(9) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With


L0:

1000:
        PictureBox9.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes Image09.png after the drop.
        strPath00 = strPath0 & "image09.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' DragEnter for cell 9.
    ''' </summary>
    Private Sub PictureBox9_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox9.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    Private Sub PictureBox9_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox9.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                ' Cleared, not disposed, since the target receives this same image.
                PictureBox9.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown
        If Not PictureBox9.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox9_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' Drag from cell 9.
            PictureBox9.DoDragDrop(PictureBox9.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow for cell 10, the left cell of the fourth row, with slot 10 and Image10.png.
    ''' </summary>
    Private Sub PictureBox10_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox10.DragDrop
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox10
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(Me.PictureBox10, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                If ImageFileName(0) <> "" Then
                    ' Cell 10 takes over the carried name.
                    ImageFileName(10) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        SChangeImage(Me.PictureBox10, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Round trip through Image10.png.
                        PictureBox10.Image.Save(strPath0 & "Image10.png")
                        PictureBox10.Image.Dispose()
                        PictureBox10.Image = Nothing
                        PictureBox10.Image = CreateImage(strPath0 & "Image10.png")
                        ImageFileName(10) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With


L0:

1000:
        PictureBox10.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes Image10.png after the drop.
        strPath00 = strPath0 & "image10.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' DragEnter for cell 10.
    ''' </summary>
    Private Sub PictureBox10_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox10.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    Private Sub PictureBox10_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox10.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                ' Emptied at release.
                PictureBox10.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox10_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseDown
        If Not PictureBox10.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox10_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' Drag from cell 10.
            PictureBox10.DoDragDrop(PictureBox10.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow for cell 11, the middle cell of the fourth row, with slot 11 and Image11.png.
    ''' </summary>
    Private Sub PictureBox11_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox11.DragDrop
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox11
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(Me.PictureBox11, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                If ImageFileName(0) <> "" Then
                    ' Cell 11 takes over the carried name.
                    ImageFileName(11) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        SChangeImage(Me.PictureBox11, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Round trip through Image11.png.
                        PictureBox11.Image.Save(strPath0 & "Image11.png")
                        PictureBox11.Image.Dispose()
                        PictureBox11.Image = Nothing
                        PictureBox11.Image = CreateImage(strPath0 & "Image11.png")
                        ImageFileName(11) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With


L0:

1000:
        PictureBox11.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes Image11.png after the drop.
        strPath00 = strPath0 & "image11.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' DragEnter for cell 11.
    ''' </summary>
    Private Sub PictureBox11_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox11.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    Private Sub PictureBox11_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox11.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                ' Emptied at release.
                PictureBox11.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox11_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox11.MouseDown
        If Not PictureBox11.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox11_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox11.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' Drag from cell 11.
            PictureBox11.DoDragDrop(PictureBox11.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Same flow for cell 12, the right cell of the fourth row, with slot 12 and Image12.png.
    ''' </summary>
    Private Sub PictureBox12_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox12.DragDrop
        On Error GoTo L0
        Dim path() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox12
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(Me.PictureBox12, e.Data.GetData(DataFormats.Bitmap))   ' 画像をコピー
                CheckPic()  ' 隣接するPictureBoxのイメージの確認
                If ImageFileName(0) <> "" Then
                    ' Cell 12 takes over the carried name.
                    ImageFileName(12) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then           ' 外部ブラウザからDDの場合
                        SChangeImage(Me.PictureBox12, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        ' Round trip through Image12.png.
                        PictureBox12.Image.Save(strPath0 & "Image12.png")
                        PictureBox12.Image.Dispose()
                        PictureBox12.Image = Nothing
                        PictureBox12.Image = CreateImage(strPath0 & "Image12.png")
                        ImageFileName(12) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With


L0:

1000:
        PictureBox12.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes Image12.png after the drop.
        strPath00 = strPath0 & "image12.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)   ' ファイルが存在する場合、Trueを返す.
        If boolFile_Exists = True Then                ' ファイルがあった場合、削除
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' DragEnter for cell 12.
    ''' </summary>
    Private Sub PictureBox12_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox12.DragEnter
        Call GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                Else
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    Private Sub PictureBox12_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox12.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                ' Emptied at release.
                PictureBox12.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox12_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox12.MouseDown
        If Not PictureBox12.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    Private Sub PictureBox12_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox12.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            ' Drag from cell 12.
            PictureBox12.DoDragDrop(PictureBox12.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()          ' 隣接するPictureBoxイメージの確認
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Lets the user pick cell 1's frame colour: the frame shows it at once, and strRGB(1) holds it
    ''' for printing.
    ''' </summary>
    Private Sub PictureBox101_Click(sender As Object, e As EventArgs) Handles PictureBox101.Click
        Dim result As DialogResult

        ' ColorDialog1 is shared by every frame, so it opens at the colour chosen last, for any
        ' frame.
        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox101.BackColor = ColorDialog1.Color

        End If
        ' Cancel leaves both the frame and strRGB unchanged.
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox101.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Bytes joined with commas give text such as "0,128,255", with no padding, the form
            ' PrintPage splits at its first and last comma.
            strRGB(1) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour for the merged frame: strRGB(2) fills the whole area covering cells 2, 3, 5 and 6
    ''' when printed.
    ''' </summary>
    Private Sub PictureBox102_Click(sender As Object, e As EventArgs) Handles PictureBox102.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox102.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox102.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for the merged frame's print colour.
            strRGB(2) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour pick for cell 4's frame.
    ''' </summary>
    Private Sub PictureBox104_Click(sender As Object, e As EventArgs) Handles PictureBox104.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox104.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox104.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for cell 4's printed frame.
            strRGB(4) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour pick for cell 7's frame.
    ''' </summary>
    Private Sub PictureBox107_Click(sender As Object, e As EventArgs) Handles PictureBox107.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox107.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox107.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for cell 7's printed frame.
            strRGB(7) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour pick for cell 8's frame.
    ''' </summary>
    Private Sub PictureBox108_Click(sender As Object, e As EventArgs) Handles PictureBox108.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox108.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox108.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for cell 8's printed frame.
            strRGB(8) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour pick for cell 9's frame.
    ''' </summary>
    Private Sub PictureBox109_Click(sender As Object, e As EventArgs) Handles PictureBox109.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox109.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox109.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for cell 9's printed frame.
            strRGB(9) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour pick for cell 10's frame.
    ''' </summary>
    Private Sub PictureBox110_Click(sender As Object, e As EventArgs) Handles PictureBox110.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox110.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox110.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for cell 10's printed frame.
            strRGB(10) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour pick for cell 11's frame.
    ''' </summary>
    Private Sub PictureBox111_Click(sender As Object, e As EventArgs) Handles PictureBox111.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox111.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox111.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for cell 11's printed frame.
            strRGB(11) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub

    ''' <summary>
    ''' Colour pick for cell 12's frame.
    ''' </summary>
    Private Sub PictureBox112_Click(sender As Object, e As EventArgs) Handles PictureBox112.Click
        Dim result As DialogResult

        result = ColorDialog1.ShowDialog()

        ' 結果の判定
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox112.BackColor = ColorDialog1.Color

        End If
        If (result = DialogResult.OK) Then
            ' 選んだ色からコントロールの色を設定
            PictureBox112.BackColor = ColorDialog1.Color
            Dim newColorR As Byte
            Dim newColorG As Byte
            Dim newColorB As Byte
            With ColorDialog1.Color
                newColorR = .R
                newColorG = .G
                newColorB = .B
            End With
            ' Stored for cell 12's printed frame; like the other cells, it prints only when the
            ' cell holds a picture, since an empty cell is painted white.
            strRGB(12) = newColorR & "," & newColorG & "," & newColorB

        End If

    End Sub


End Class
