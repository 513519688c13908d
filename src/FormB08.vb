' Builds a printable page of eleven picture cells, a title image and a credit line; cells 1 to 10
' accept dropped catalogue pictures and each cell can be given its own background colour. A drop
' starts in DragEnter, which downloads the picture named by the clipboard text into a temporary
' pic.png; DragDrop then loads that file into the cell and records the clipboard text in
' ImageFileName under the cell's index. Dragging a filled cell onto another moves its image, and
' the source's QueryContinueDrag, the target's DragDrop and CheckPic together carry the file name
' to the new index. Swatches 101 to 111 write "r,g,b" strings into strRGB, which PrintPage parses
' to colour each cell. Load runs Start, which sets the temporary folder and writes the title
' files, and then ImageDelete, which empties every cell and sets the defaults.
Partial Public Class FormB08
    ''' <summary>
    ''' 1 while a filled cell is being dragged onto another cell (set by MouseDown), 0 otherwise;
    ''' DragEnter and DragDrop use it to tell an internal move from the drop of a newly downloaded
    ''' picture.
    ''' </summary>
    Private intMove As Integer
    ''' <summary>
    ''' MouseMove returns at once while this is 1; MouseDown, MouseMove and ImageDelete put it back
    ''' to 0.
    ''' </summary>
    Private intDelete As Integer
    ''' <summary>
    ''' Holds the download address built by GetimgFileName; the drop handlers clear it once pic.png
    ''' has been placed.
    ''' </summary>
    Private wvFaleName As String

    ''' <summary>
    ''' Set by MouseDown only when the pressed cell holds an image, so MouseMove starts DoDragDrop
    ''' only from a filled cell; MouseMove clears it after every move.
    ''' </summary>
    Private MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 means a downloaded pic.png is ready to be placed. ImageDelete and GetimgFileName set it, a
    ''' successful file drop sets it to 0, and a non-move DragDrop that finds 0 leaves the cell
    ''' unchanged.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Full path of the temporary pic.png that every download overwrites and every file drop reads.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' strPath0 is the temporary folder and ends with a backslash, so file names are appended to it
    ''' directly; strPath00 holds the per-cell copy that DragDrop deletes on its way out.
    ''' </summary>
    Dim strPath0, strPath00, strPathMain As String
    Dim boolFile_Exists As Boolean

    ''' <summary>
    ''' Index 0 is the page background and 1 to 11 are the cells in print order. Each entry must be
    ''' decimal "R,G,B" with exactly two commas and no spaces, because PrintPage splits it at the
    ''' first and last comma.
    ''' </summary>
    Public strRGB(13) As String
    ''' <summary>
    ''' Index n holds the clipboard text that named the picture now in cell n. Index 0 is a scratch
    ''' slot: CheckPic parks there the name taken from a vacated cell, and the drop target copies it
    ''' into its own index.
    ''' </summary>
    Public ImageFileName(13) As String

    ''' <summary>
    ''' Returns an image tied to no file. It decodes through a read-only stream, copies the pixels
    ''' into a new Bitmap, then disposes the decoded image and closes the stream, so the file is
    ''' released and the drop handlers can delete it straight away. A missing or undecodable file
    ''' throws here and is handled by the caller's On Error.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New System.IO.FileStream(filename, _
                                           System.IO.FileMode.Open, _
                                           System.IO.FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()

        Return img
    End Function

    ''' <summary>
    ''' Empties all eleven cells and resets names, colours and drag flags; each image is disposed
    ''' before its reference is cleared so its GDI+ resources are freed, not left for the garbage
    ''' collector.
    ''' </summary>
    Sub ImageDelete()
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose()
            PictureBox3.Image = Nothing
        End If
        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose()
            PictureBox4.Image = Nothing
        End If
        If PictureBox5.Image IsNot Nothing Then
            PictureBox5.Image.Dispose()
            PictureBox5.Image = Nothing
        End If
        If PictureBox6.Image IsNot Nothing Then
            PictureBox6.Image.Dispose()
            PictureBox6.Image = Nothing
        End If
        If PictureBox7.Image IsNot Nothing Then
            PictureBox7.Image.Dispose()
            PictureBox7.Image = Nothing
        End If
        If PictureBox8.Image IsNot Nothing Then
            PictureBox8.Image.Dispose()
            PictureBox8.Image = Nothing
        End If
        If PictureBox9.Image IsNot Nothing Then
            PictureBox9.Image.Dispose()
            PictureBox9.Image = Nothing
        End If
        If PictureBox10.Image IsNot Nothing Then
            PictureBox10.Image.Dispose()
            PictureBox10.Image = Nothing
        End If
        If PictureBox11.Image IsNot Nothing Then
            PictureBox11.Image.Dispose()
            PictureBox11.Image = Nothing
        End If
        ' 0 To 13 - 1 runs j from 0 to 12, giving each cell a blank name and the 210 grey
        ' background; the next line then makes index 0, the page background, white.
        For j As Integer = 0 To 13 - 1
            ImageFileName(j) = ""
            strRGB(j) = "210,210,210"
        Next
        strRGB(0) = "255,255,255"

        intMove = 0
        intDelete = 0
        ' Starts at 1, so the first drop after a reset is allowed to place pic.png.
        intDrag = 1
    End Sub


    ''' <summary>
    ''' Called by every cell's DragEnter. The download address is the CatalogueFolder setting, then
    ''' "png_files/", then the current clipboard text, so the clipboard must hold the picture's name
    ''' relative to that folder when the drag enters a cell. The result always lands in the same
    ''' pic.png, replacing the previous one.
    ''' </summary>
    Sub GetimgFileName()

        ' Marked ready before the download is tried, so a drop still goes ahead when the download
        ' fails.
        intDrag = 1
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" + My.Computer.Clipboard.GetText
        strFilePic = strPath0 & "pic.png"
        Dim web_Client As System.Net.WebClient = Nothing
        ' The joined string must form an absolute URI, because the Uri constructor throws
        ' otherwise and only the download itself is inside the Try below.
        Dim uri = New Uri(wvFaleName)
        'ファイルをダウンロードし、ローカルに保存する
        web_Client = New System.Net.WebClient()
        ' DownloadFile returns once pic.png is fully written in the temporary folder, so the
        ' drop handlers read the picture just downloaded.
        Try
            ' Only a WebException is swallowed; the drop that follows then loads whatever pic.png
            ' holds at that moment, or jumps to its error label if the file cannot be read.
            web_Client.DownloadFile(uri, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        ' Released after every attempt, successful or not, because a WebException falls through to
        ' this line.
        web_Client.Dispose()

    End Sub


    ''' <summary>
    ''' One-time setup called from Load: places the window, fixes the working folders, enables
    ''' dropping on the cells, sets the colour defaults and writes the title snapshot files that
    ''' PrintPage loads.
    ''' </summary>
    Sub Start()

        Me.Left = 600
        Me.Top = 10

        ' All working files live under this fixed root; strPath0 ends with a backslash because the
        ' drag handlers append bare file names such as "pic.png" and "Image01.png".
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\" '一時処理用フォルダpath

        ' Without AllowDrop a PictureBox raises no DragEnter or DragDrop, so every drag handler
        ' below depends on these lines.
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox5.AllowDrop = True
        PictureBox6.AllowDrop = True
        PictureBox7.AllowDrop = True
        PictureBox8.AllowDrop = True
        PictureBox9.AllowDrop = True
        PictureBox10.AllowDrop = True
        PictureBox11.AllowDrop = True


        ' Builds the "R,G,B" text that PrintPage parses, e.g. 250 & "," & 250 & "," & 250 gives
        ' "250,250,250"; ImageDelete, which Load calls next, then sets index 0 to white.
        strRGB(0) = 250 & "," & 250 & "," & 250
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210
        strRGB(5) = 210 & "," & 210 & "," & 210
        strRGB(6) = 210 & "," & 210 & "," & 210
        strRGB(7) = 210 & "," & 210 & "," & 210
        strRGB(8) = 210 & "," & 210 & "," & 210
        strRGB(9) = 210 & "," & 210 & "," & 210
        strRGB(10) = 210 & "," & 210 & "," & 210
        strRGB(11) = 210 & "," & 210 & "," & 210


        Me.BackColor = Color.FromArgb(255, 255, 255)  '背景色
        FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)  '背景色

        ' The swatches show the cell colours; 210 grey matches strRGB(1) to (11), so each swatch
        ' agrees with what would print until a colour is picked.
        PictureBox101.BackColor = Color.FromArgb(210, 210, 210) '単語編集用
        PictureBox102.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox103.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox104.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox105.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox106.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox107.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox108.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox109.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox110.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox111.BackColor = Color.FromArgb(210, 210, 210)

        Form2.strKubun = "new"

        ' Alignment and font option are applied before the snapshot below, so the saved title
        ' image and RTF reflect them.
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' The title box is captured as TextTitle0.png and TextTitle0.rtf, then both are copied
        ' over TextTitle.png and TextTitle.rtf with overwrite on; PrintPage loads TextTitle.png,
        ' so the title file exists from startup.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b08\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b08\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b08\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b08\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b08\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b08\TextTitle.png", True)

    End Sub

    ''' <summary>
    ''' Finds a cell whose name slot is filled but whose picture is gone, moves that name into slot
    ''' 0 and blanks the cell's slot. Cells are checked 1 to 11 and each match overwrites slot 0, so
    ''' when several qualify the highest index wins. Example: slot 3 holds "a.png" and PictureBox3
    ''' was just emptied, so slot 0 becomes "a.png" and slot 3 becomes "".
    ''' </summary>
    Sub CheckPic()   ' PictureBox1.Image Is Nothing そのためにImageFileNameに値が空でも保存する必要から

        ' Cleared first so that, when no cell was vacated, slot 0 stays "" and the drop target
        ' keeps its own name instead of copying an old one.
        ImageFileName(0) = ""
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
        If ImageFileName(5) <> "" And PictureBox5.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(5)
            ImageFileName(5) = ""
        End If
        If ImageFileName(6) <> "" And PictureBox6.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(6)
            ImageFileName(6) = ""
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
    End Sub
    ''' <summary>
    ''' Swaps a cell's image and disposes the one it replaces. The new image is assigned before the
    ''' old one is disposed, so the PictureBox never holds a disposed image; passing Nothing simply
    ''' empties the cell.
    ''' </summary>
    Shared Sub SChangeImage(ByVal myPictureBox As System.Windows.Forms.PictureBox, _
                            Optional ByVal newImage As Image = Nothing)
        ' PictureBoxのImageプロパティを取得する 
        With myPictureBox
            ' PictureBoxにすでに別のImageが設定されている場合、 
            ' それを破棄する
            Dim oldImage As Image = .Image
            ' With no previous image there is nothing to free, so both branches differ only in the
            ' Dispose.
            If oldImage IsNot Nothing Then
                ' PictureBoxにImageを設定してから、古いものを破棄する 
                .Image = newImage
                oldImage.Dispose()
                oldImage = Nothing
            Else
                ' PictureBoxにnewImageを設定する 
                .Image = newImage
            End If
        End With
    End Sub

    Private Sub FormB08_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The title box is emptied before Start snapshots it, so the title files written at
        ' startup show a blank title.
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing  'これがあるとき日本語変換で開始可能　データを消したい時
        Me.Start()     'スタートルーチン
        ' ImageDelete runs after Start, so its colour defaults, 210 grey cells and a white page,
        ' replace the values Start wrote into strRGB. The on-screen swatches show the same 210
        ' grey that Start gave them.
        Me.ImageDelete()  'image消去

    End Sub

    ''' <summary>
    ''' Draws the whole page in one pass: page background, title, then cells 1 to 11 laid out in
    ''' three columns and four rows, each as a colour rectangle with its picture inset on top, then
    ''' the credit line. Colours come from strRGB and pictures from the cells, so whatever is on
    ''' screen when printing starts is what prints.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim image1, image2, image3, image4, image5, image6, image7, image8, image9, image10, image11 As System.Drawing.Image
        Dim sx, sy, dx, dy, x1, x2, x3, y1, y2, y3 As Single
        ' Every cell rectangle is 206 units square; the picture is drawn 6 units in from its
        ' top-left corner.
        Dim ImgWidth1 As Integer = 206
        Dim ImgHeigth1 As Integer = 206
        Dim strImgWidth1, strImgHeigth1 As Single
        Dim k As Integer
        Dim intRGB(2) As Integer
        Dim strR, strG, strB As Integer


        ' A "1" in Form2's PDF box shifts every column and the credit 15 units right; anything
        ' else leaves them in place.
        If Form2.TextBox_PDF.Text = "1" Then
            dx = 15
        Else : dx = 0 ' PDF　margin
        End If
        ' Columns are 247 apart and each cell spans x - 10 to x + 196, so with dx 0 the three
        ' cells cover 47 to 253, 294 to 500 and 541 to 747, leaving 41-unit gaps.
        x1 = 57 + dx
        x2 = 304 + dx
        x3 = 551 + dx
        ' Cell tops are these values plus 180: 180, 415, 645 and, from dy, 875. With height 206
        ' the rows end at 386, 621, 851 and 1081, leaving gaps of 29, 24 and 24.
        y1 = 0
        y2 = 235
        y3 = 465
        dy = 695
        ' Printed picture size is the on-screen PictureBox size times 2.07. After the 6-unit inset
        ' the picture stays inside its 206 cell only while that product is at most 200, i.e. a
        ' PictureBox side of at most 96 pixels.
        sx = 2.07
        sy = 2.07
        strImgWidth1 = PictureBox1.Width * sx
        strImgHeigth1 = PictureBox1.Height * sy

        ' Splits "R,G,B" at the first and last comma. For "0,128,255" IndexOf gives 1, LastIndexOf
        ' gives 5 and the length is 9.
        intRGB(1) = strRGB(0).IndexOf(",")
        intRGB(2) = strRGB(0).LastIndexOf(",")
        k = strRGB(0).Length
        ' Mid counts from 1 while IndexOf counts from 0, hence the + 2 offsets. For "0,128,255":
        ' Mid(s, 1, 1) = "0", Mid(s, 3, 5 - 1 - 1) = "128", Mid(s, 7, 9 - 5 - 1) = "255"; each
        ' text is then converted to Integer by assignment.
        strR = Mid(strRGB(0), 1, intRGB(1))
        strG = Mid(strRGB(0), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(0), intRGB(2) + 2, k - intRGB(2) - 1)

        ' Color.FromArgb throws ArgumentException for a component outside 0 to 255, so every
        ' strRGB entry must hold three numbers in that range.
        Dim myBrush1 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        ' Painted first and larger than the drawn area, so everything after it appears on this
        ' background colour.
        e.Graphics.FillRectangle(myBrush1, 0, 0, 1500, 2150)

        'タイトル

        Dim imageTitle As System.Drawing.Image = System.Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b08\TextTitle.png")
        ' The title file is loaded from what Start wrote; the 724 by 140 band runs from 47 to 771
        ' with dx 0 and ends at 170, above the first row at 180. Image.FromFile keeps the file
        ' open until imageTitle is disposed near the end of this handler.
        e.Graphics.DrawImage(imageTitle, x1 - 10, y1 + 30, 724, 140)

        intRGB(1) = strRGB(1).IndexOf(",")
        intRGB(2) = strRGB(1).LastIndexOf(",")
        k = strRGB(1).Length
        strR = Mid(strRGB(1), 1, intRGB(1))
        strG = Mid(strRGB(1), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(1), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush2 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        ' The coloured rectangle is drawn first so the picture, inset by 6, lands on top of it
        ' with a coloured border showing around it.
        e.Graphics.FillRectangle(myBrush2, x1 - 10, y1 + 180, ImgWidth1, ImgHeigth1)
        image1 = PictureBox1.Image
        If image1 IsNot Nothing Then
            e.Graphics.DrawImage(image1, x1 - 4, y1 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x1 - 10, y1 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If


        ' Cell 2: colour from strRGB(2), picture from PictureBox2, middle column of the first row.
        intRGB(1) = strRGB(2).IndexOf(",")
        intRGB(2) = strRGB(2).LastIndexOf(",")
        k = strRGB(2).Length
        strR = Mid(strRGB(2), 1, intRGB(1))
        strG = Mid(strRGB(2), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(2), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush3 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush3, x2 - 10, y1 + 180, ImgWidth1, ImgHeigth1)
        image2 = PictureBox2.Image
        If image2 IsNot Nothing Then
            e.Graphics.DrawImage(image2, x2 - 4, y1 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x2 - 10, y1 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If

        ' Cell 3: colour from strRGB(3), picture from PictureBox3, right column of the first row.
        intRGB(1) = strRGB(3).IndexOf(",")
        intRGB(2) = strRGB(3).LastIndexOf(",")
        k = strRGB(3).Length
        strR = Mid(strRGB(3), 1, intRGB(1))
        strG = Mid(strRGB(3), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(3), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush4 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush4, x3 - 10, y1 + 180, ImgWidth1, ImgHeigth1)
        image3 = PictureBox3.Image
        If image3 IsNot Nothing Then
            e.Graphics.DrawImage(image3, x3 - 4, y1 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x3 - 10, y1 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If

        ' Cell 4: colour from strRGB(4), picture from PictureBox4, left column of the second row,
        ' tops at 415 and 421.
        intRGB(1) = strRGB(4).IndexOf(",")
        intRGB(2) = strRGB(4).LastIndexOf(",")
        k = strRGB(4).Length
        strR = Mid(strRGB(4), 1, intRGB(1))
        strG = Mid(strRGB(4), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(4), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush5 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush5, x1 - 10, y2 + 180, ImgWidth1, ImgHeigth1)
        image4 = PictureBox4.Image
        If image4 IsNot Nothing Then
            e.Graphics.DrawImage(image4, x1 - 4, y2 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x1 - 10, y2 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If

        ' Cell 5: colour from strRGB(5), picture from PictureBox5, middle column of the second
        ' row.
        intRGB(1) = strRGB(5).IndexOf(",")
        intRGB(2) = strRGB(5).LastIndexOf(",")
        k = strRGB(5).Length
        strR = Mid(strRGB(5), 1, intRGB(1))
        strG = Mid(strRGB(5), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(5), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush6 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush6, x2 - 10, y2 + 180, ImgWidth1, ImgHeigth1)
        image5 = PictureBox5.Image
        If image5 IsNot Nothing Then
            e.Graphics.DrawImage(image5, x2 - 4, y2 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x2 - 10, y2 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If

        ' Cell 6: colour from strRGB(6), picture from PictureBox6, right column of the second row.
        intRGB(1) = strRGB(6).IndexOf(",")
        intRGB(2) = strRGB(6).LastIndexOf(",")
        k = strRGB(6).Length
        strR = Mid(strRGB(6), 1, intRGB(1))
        strG = Mid(strRGB(6), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(6), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush7 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush7, x3 - 10, y2 + 180, ImgWidth1, ImgHeigth1)
        image6 = PictureBox6.Image
        If image6 IsNot Nothing Then
            e.Graphics.DrawImage(image6, x3 - 4, y2 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x3 - 10, y2 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If


        ' Cell 7: colour from strRGB(7), picture from PictureBox7, left column of the third row,
        ' tops at 645 and 651.
        intRGB(1) = strRGB(7).IndexOf(",")
        intRGB(2) = strRGB(7).LastIndexOf(",")
        k = strRGB(7).Length
        strR = Mid(strRGB(7), 1, intRGB(1))
        strG = Mid(strRGB(7), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(7), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush8 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush8, x1 - 10, y3 + 180, ImgWidth1, ImgHeigth1)
        image7 = PictureBox7.Image
        If image7 IsNot Nothing Then
            e.Graphics.DrawImage(image7, x1 - 4, y3 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x1 - 10, y3 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If

        ' Cell 8: colour from strRGB(8), picture from PictureBox8, middle column of the third row.
        intRGB(1) = strRGB(8).IndexOf(",")
        intRGB(2) = strRGB(8).LastIndexOf(",")
        k = strRGB(8).Length
        strR = Mid(strRGB(8), 1, intRGB(1))
        strG = Mid(strRGB(8), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(8), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush9 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush9, x2 - 10, y3 + 180, ImgWidth1, ImgHeigth1)
        image8 = PictureBox8.Image
        If image8 IsNot Nothing Then
            e.Graphics.DrawImage(image8, x2 - 4, y3 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x2 - 10, y3 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If


        ' Cell 9: colour from strRGB(9), picture from PictureBox9, right column of the third row.
        intRGB(1) = strRGB(9).IndexOf(",")
        intRGB(2) = strRGB(9).LastIndexOf(",")
        k = strRGB(9).Length
        strR = Mid(strRGB(9), 1, intRGB(1))
        strG = Mid(strRGB(9), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(9), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush10 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush10, x3 - 10, y3 + 180, ImgWidth1, ImgHeigth1)
        image9 = PictureBox9.Image
        If image9 IsNot Nothing Then
            e.Graphics.DrawImage(image9, x3 - 4, y3 + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x3 - 10, y3 + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If


        ' Cell 10: colour from strRGB(10), picture from PictureBox10, left column of the bottom
        ' row based on dy, tops at 875 and 881.
        intRGB(1) = strRGB(10).IndexOf(",")
        intRGB(2) = strRGB(10).LastIndexOf(",")
        k = strRGB(10).Length
        strR = Mid(strRGB(10), 1, intRGB(1))
        strG = Mid(strRGB(10), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(10), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush12 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        e.Graphics.FillRectangle(myBrush12, x1 - 10, dy + 180, ImgWidth1, ImgHeigth1)
        image10 = PictureBox10.Image
        If image10 IsNot Nothing Then
            e.Graphics.DrawImage(image10, x1 - 4, dy + 186, strImgWidth1, strImgHeigth1)
        Else
            Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255)) '背景色
            e.Graphics.FillRectangle(myBrush, x1 - 10, dy + 180, ImgWidth1, ImgHeigth1)
            myBrush.Dispose()
        End If


        '-------------------下段右　最後のもの　
        intRGB(1) = strRGB(11).IndexOf(",")
        ' Cell 11 takes the rest of the bottom row and reads its colour from strRGB(11).
        intRGB(2) = strRGB(11).LastIndexOf(",")
        k = strRGB(11).Length
        strR = Mid(strRGB(11), 1, intRGB(1))
        strG = Mid(strRGB(11), intRGB(1) + 2, intRGB(2) - intRGB(1) - 1)
        strB = Mid(strRGB(11), intRGB(2) + 2, k - intRGB(2) - 1)

        Dim myBrush11 As New SolidBrush(Color.FromArgb(strR, strG, strB)) '背景色
        ' The 453-unit width runs from x2 - 10 to x3 + 196, e.g. 294 to 747 with dx 0, so this
        ' cell covers both the middle and right columns.
        e.Graphics.FillRectangle(myBrush11, x2 - 10, dy + 180, 453, ImgHeigth1)
        ' This cell prints PictureBox11's BackgroundImage, not its Image, drawn 442 wide; with no
        ' background image nothing is painted over the colour, so its chosen colour always prints.
        image11 = PictureBox11.BackgroundImage
        If image11 IsNot Nothing Then
            e.Graphics.DrawImage(image11, x2 - 4, dy + 186, 442, strImgHeigth1)
        End If

        ' Disposing the title image releases TextTitle.png, so Start can overwrite it on a later
        ' run; the brushes are freed here because they hold GDI+ handles.
        imageTitle.Dispose()
        myBrush1.Dispose() : myBrush2.Dispose() : myBrush3.Dispose() : myBrush4.Dispose()
        myBrush5.Dispose() : myBrush6.Dispose() : myBrush7.Dispose() : myBrush8.Dispose()
        myBrush9.Dispose() : myBrush10.Dispose() : myBrush11.Dispose() : myBrush12.Dispose()

        ' The credit text and font come from Form2; y 1100 sits just below the bottom row, which
        ' ends at 1081.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 395 + dx, 1100)

        ' Everything fits on one page, so printing stops after this call.
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Opens FormBc02, whose rich text box Start captures as the printed title.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.Show()
    End Sub

    ''' <summary>
    ''' Handles both kinds of drop on cell 1: an image moved from another cell (intMove 1) or the
    ''' picture GetimgFileName has just downloaded (intMove 0). On the second path the picture is
    ''' copied through Image01.png so the cell ends up with an image tied to no file, and the copy
    ''' is deleted at the end.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        ' Any run-time error, such as an unreadable pic.png, jumps to L0, which still sets Zoom
        ' and removes the temporary copy.
        On Error GoTo L0
        'DDrag&Drop処理
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        With PictureBox1
            ' The source cell's QueryContinueDrag has already emptied its PictureBox without
            ' disposing the image, so the same image object arrives here through the drag data.
            If intMove = 1 Then
                'マウス操作による移動の場合
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                ' The source cell now shows as named but empty, so CheckPic moves its name into
                ' slot 0 for this cell to take.
                Me.CheckPic()

                ' Dropping a cell back onto itself vacates nothing, so slot 0 stays "" and slot 1
                ' keeps its name.
                If ImageFileName(0) <> "" Then     '移動先でイメージファイルが選択された場合
                    ImageFileName(1) = ImageFileName(0)  'ファイル名を移動する
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Image.FromFile keeps pic.png open until this image is disposed two lines
                    ' below.
                    SChangeImage(PictureBox1, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    ' Marks pic.png as used, so a later non-move drop ends at the Exit Sub branch
                    ' unless a new DragEnter has run GetimgFileName again.
                    intDrag = 0
                    ' Saving a copy, disposing the loaded image and reloading through CreateImage
                    ' frees pic.png for the next download and leaves Image01.png unused, so L0 can
                    ' delete it.
                    PictureBox1.Image.Save(strPath0 & "Image01.png")
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                    PictureBox1.Image = FormB08.CreateImage(strPath0 & "Image01.png")

                    ' The clipboard text is the same name GetimgFileName used to build the
                    ' download address, as long as the clipboard has not changed since the drag
                    ' entered.
                    ImageFileName(1) = My.Computer.Clipboard.GetText
                Else
                    ' Leaving here skips L0, so neither the SizeMode line nor the deletion of the
                    ' temporary copy runs.
                    Exit Sub
                End If
            End If
        End With
L0:

        ' Reached when the With block finishes normally or through On Error; Zoom scales the
        ' picture to fit the cell on screen.
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image01.png"
        ' Windows file names ignore case, so image01.png is the Image01.png saved above;
        ' CreateImage has already closed it, so the delete can succeed.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Runs GetimgFileName each time a drag enters cell 1, so every entry downloads again, even
    ''' during a move between cells, and pic.png always reflects the current clipboard text.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        ' Copy is the default and stays in force unless one of the branches below changes it.
        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）

            ' A file list from outside the program is accepted as Copy; when there is none,
            ' GetimgFileName has just set intDrag to 1, so the effect stays Copy from above.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
            End If


        ElseIf intMove = 1 Then

            ' A move is accepted only when the drag carries a Bitmap, which is what MouseMove's
            ' DoDragDrop supplies when it passes the cell image.
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub


    ''' <summary>
    ''' Raised on cell 1 while it is the drag source. When the drop is reported during a move, the
    ''' cell is emptied without disposing its image, because the target receives that same image
    ''' object; this is also what lets CheckPic spot the vacated slot.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        ' Writes each reported drag action to the console, once per query, while the drag is in
        ' progress.
        System.Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox1.Image = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Only a filled cell arms a drag, so pressing on an empty cell leaves MouseIsDown and intMove
    ''' unchanged.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image Is Nothing Then
        Else

            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The first move after a press on a filled cell starts the drag at once. DoDragDrop returns
    ''' only when the drag ends in a drop or a cancel, after which the flags are cleared so that
    ''' later moves start nothing until the next press.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then        'マウス操作でimageを削除した時は動きを停止
            Exit Sub
        End If

        If MouseIsDown Then
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)

            ' Runs again after the drag has ended so that a name still left in a vacated cell's
            ' slot is moved into slot 0.
            Call CheckPic()

        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Same two drop paths as cell 1, for cell 2, using name slot 2 and the temporary copy
    ''' Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        ' An error in either path jumps to L0, which still sets Zoom and deletes Image02.png.
        On Error GoTo L0

        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        With PictureBox2
            If intMove = 1 Then
                'マウス操作による移動の場合
                SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                ' By this point the source cell is empty, so CheckPic can hand its name to slot 0.
                Me.CheckPic()

                If ImageFileName(0) <> "" Then     '移動先でイメージファイルが選択された場合
                    ' Slot 2 takes the moved name only when a vacated cell was found; otherwise it
                    ' keeps its own.
                    ImageFileName(2) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' pic.png stays open until this image is disposed after the copy is saved.
                    SChangeImage(PictureBox2, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' The Image02.png round trip leaves cell 2 with an image tied to no file, so
                    ' pic.png and the copy can both be replaced or deleted.
                    PictureBox2.Image.Save(strPath0 & "Image02.png")
                    PictureBox2.Image.Dispose()
                    PictureBox2.Image = Nothing
                    PictureBox2.Image = FormB08.CreateImage(strPath0 & "Image02.png")
                    ImageFileName(2) = My.Computer.Clipboard.GetText
                Else
                    ' Nothing has changed yet, so leaving here without running L0 leaves the cell
                    ' as it was.
                    Exit Sub
                End If
            End If
        End With
L0:

        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image02.png"
        ' Deletes the copy saved above; the name differs only in case, which Windows ignores.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 2 entry: downloads the clipboard picture, then picks Copy for outside files and Move
    ''' for an image dragged from another cell.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox2.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy

        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
            End If

        ElseIf intMove = 1 Then

            ' Move is allowed only when the dragged data carries a Bitmap; any other internal drag
            ' is refused.
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties cell 2 at the reported drop of a move it started; the image is not disposed because
    ''' the target now uses it.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox2.Image = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Arms a drag only when cell 2 holds an image.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        If PictureBox2.Image Is Nothing Then
        Else

            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the drag of cell 2's image on the first move after a press; DoDragDrop returns once
    ''' the drag is over.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)

            ' After the drag, any name still left in a vacated slot is parked in slot 0.
            Call CheckPic()

        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Same as the cell 1 drop, for cell 3. SizeMode is Zoom while the drop is handled, and L0
    ''' sets Zoom again.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox3
            PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image: the source was emptied by its QueryContinueDrag, so CheckPic can
                ' find its name.
                SChangeImage(PictureBox3, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 3 takes the name CheckPic parked in slot 0.
                    ImageFileName(3) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' pic.png is read here and released when this image is disposed after saving
                    ' Image03.png.
                    SChangeImage(PictureBox3, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox3.Image.Save(strPath0 & "Image03.png")
                    PictureBox3.Image.Dispose()
                    PictureBox3.Image = Nothing
                    PictureBox3.Image = FormB08.CreateImage(strPath0 & "Image03.png")
                    ' Records the clipboard name for cell 3.
                    ImageFileName(3) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With
L0:

        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image03.png"
        ' Deletes the temporary Image03.png, which CreateImage has already closed.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 3 entry: the download runs first, then the effect is chosen from intMove and the data
    ''' formats present.
    ''' </summary>
    Private Sub PictureBox3_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox3.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 3 as drag source: emptied at the reported drop of a move, without disposing its image.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox3.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only a filled cell 3 can start a drag.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        If PictureBox3.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 3's image, then lets CheckPic move any leftover name, then clears the flags.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox4
            PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image for cell 4: CheckPic finds the emptied source slot.
                SChangeImage(PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 4 takes the parked name only when slot 0 is not empty.
                    ImageFileName(4) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Loads the freshly downloaded pic.png into cell 4.
                    SChangeImage(PictureBox4, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' The copy Image04.png is saved, the loaded image is disposed to free pic.png,
                    ' and CreateImage reloads it detached from any file.
                    PictureBox4.Image.Save(strPath0 & "Image04.png")
                    PictureBox4.Image.Dispose()
                    PictureBox4.Image = Nothing
                    PictureBox4.Image = FormB08.CreateImage(strPath0 & "Image04.png")
                    ImageFileName(4) = My.Computer.Clipboard.GetText
                Else
                    ' Without a fresh download there is nothing to place, so the handler ends
                    ' before L0.
                    Exit Sub
                End If
            End If
        End With
L0:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image04.png"
        ' Deletes the temporary copy of cell 4.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 4 entry: downloads the clipboard picture and picks the drop effect.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox4.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 4 as drag source: emptied at the reported drop of a move.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox4.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only a filled cell 4 can start a drag.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        If PictureBox4.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 4's image and cleans up once the drag has finished.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    Private Sub PictureBox5_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox5.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox5
            PictureBox5.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image for cell 5; the emptied source slot is found by CheckPic.
                SChangeImage(PictureBox5, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 5 takes the parked name.
                    ImageFileName(5) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Loads pic.png into cell 5.
                    SChangeImage(PictureBox5, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' Image05.png round trip: detaches the cell image from both pic.png and the
                    ' copy.
                    PictureBox5.Image.Save(strPath0 & "Image05.png")
                    PictureBox5.Image.Dispose()
                    PictureBox5.Image = Nothing
                    PictureBox5.Image = FormB08.CreateImage(strPath0 & "Image05.png")
                    ' Records the clipboard name for cell 5.
                    ImageFileName(5) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With
L0:
        PictureBox5.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image05.png"
        ' Deletes the temporary copy of cell 5.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 5 entry: downloads the clipboard picture and picks the drop effect.
    ''' </summary>
    Private Sub PictureBox5_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox5.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 5 as drag source: emptied at the reported drop of a move.
    ''' </summary>
    Private Sub PictureBox5_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox5.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only a filled cell 5 can start a drag.
    ''' </summary>
    Private Sub PictureBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown
        If PictureBox5.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 5's image and cleans up once the drag has finished.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox5.DoDragDrop(PictureBox5.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    Private Sub PictureBox6_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox6.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox6
            PictureBox6.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image for cell 6; CheckPic then finds the emptied source slot.
                SChangeImage(PictureBox6, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 6 takes the parked name.
                    ImageFileName(6) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Loads pic.png into cell 6.
                    SChangeImage(PictureBox6, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' Image06.png round trip: detaches the cell image from both files.
                    PictureBox6.Image.Save(strPath0 & "Image06.png")
                    PictureBox6.Image.Dispose()
                    PictureBox6.Image = Nothing
                    PictureBox6.Image = FormB08.CreateImage(strPath0 & "Image06.png")
                    ' Records the clipboard name for cell 6.
                    ImageFileName(6) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With
L0:
        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image06.png"
        ' Deletes the temporary copy of cell 6.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 6 entry: downloads the clipboard picture and picks the drop effect.
    ''' </summary>
    Private Sub PictureBox6_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox6.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 6 as drag source: emptied at the reported drop of a move.
    ''' </summary>
    Private Sub PictureBox6_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox6.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox6.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Only a filled cell 6 can start a drag.
    ''' </summary>
    Private Sub PictureBox6_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseDown
        If PictureBox6.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 6's image; after the drag it clears MouseIsDown and intMove but leaves intDelete
    ''' as it was.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox6.DoDragDrop(PictureBox6.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
    End Sub

    Private Sub PictureBox7_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox7.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox7
            PictureBox7.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image for cell 7; CheckPic then finds the emptied source slot.
                SChangeImage(PictureBox7, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 7 takes the parked name.
                    ImageFileName(7) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Loads pic.png into cell 7.
                    SChangeImage(PictureBox7, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' Image07.png round trip: detaches the cell image from both files.
                    PictureBox7.Image.Save(strPath0 & "Image07.png")
                    PictureBox7.Image.Dispose()
                    PictureBox7.Image = Nothing
                    PictureBox7.Image = FormB08.CreateImage(strPath0 & "Image07.png")
                    ' Records the clipboard name for cell 7.
                    ImageFileName(7) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With
L0:
        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image07.png"
        ' Deletes the temporary copy of cell 7.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 7 entry: downloads the clipboard picture and picks the drop effect.
    ''' </summary>
    Private Sub PictureBox7_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox7.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 7 as drag source: emptied at the reported drop of a move.
    ''' </summary>
    Private Sub PictureBox7_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox7.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Only a filled cell 7 can start a drag.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        If PictureBox7.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 7's image and cleans up once the drag has finished.
    ''' </summary>
    Private Sub PictureBox7_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox7.DoDragDrop(PictureBox7.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    Private Sub PictureBox8_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox8.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox8
            PictureBox8.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image for cell 8; CheckPic then finds the emptied source slot.
                SChangeImage(PictureBox8, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 8 takes the parked name.
                    ImageFileName(8) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Loads pic.png into cell 8.
                    SChangeImage(PictureBox8, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' Image08.png round trip: detaches the cell image from both files.
                    PictureBox8.Image.Save(strPath0 & "Image08.png")
                    PictureBox8.Image.Dispose()
                    PictureBox8.Image = Nothing
                    PictureBox8.Image = FormB08.CreateImage(strPath0 & "Image08.png")
                    ' Records the clipboard name for cell 8.
                    ImageFileName(8) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With
L0:
        PictureBox8.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image08.png"
        ' Deletes the temporary copy of cell 8.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 8 entry: downloads the clipboard picture and picks the drop effect.
    ''' </summary>
    Private Sub PictureBox8_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox8.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 8 as drag source: emptied at the reported drop of a move.
    ''' </summary>
    Private Sub PictureBox8_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox8.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox8.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Only a filled cell 8 can start a drag.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown
        If PictureBox8.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 8's image and cleans up once the drag has finished.
    ''' </summary>
    Private Sub PictureBox8_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox8.DoDragDrop(PictureBox8.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    Private Sub PictureBox9_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox9.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox9
            PictureBox9.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image for cell 9; CheckPic then finds the emptied source slot.
                SChangeImage(PictureBox9, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 9 takes the parked name.
                    ImageFileName(9) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Loads pic.png into cell 9.
                    SChangeImage(PictureBox9, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' Image09.png round trip: detaches the cell image from both files.
                    PictureBox9.Image.Save(strPath0 & "Image09.png")
                    PictureBox9.Image.Dispose()
                    PictureBox9.Image = Nothing
                    PictureBox9.Image = FormB08.CreateImage(strPath0 & "Image09.png")
                    ' Records the clipboard name for cell 9.
                    ImageFileName(9) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With
L0:
        PictureBox9.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image09.png"
        ' Deletes the temporary copy of cell 9.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 9 entry: downloads the clipboard picture and picks the drop effect.
    ''' </summary>
    Private Sub PictureBox9_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox9.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 9 as drag source: emptied at the reported drop of a move.
    ''' </summary>
    Private Sub PictureBox9_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox9.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox9.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Only a filled cell 9 can start a drag.
    ''' </summary>
    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown
        If PictureBox9.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 9's image and cleans up once the drag has finished.
    ''' </summary>
    Private Sub PictureBox9_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox9.DoDragDrop(PictureBox9.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    Private Sub PictureBox10_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox10.DragDrop
        ' Errors in either branch continue at L0.
        On Error GoTo L0

        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox10
            PictureBox10.SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                ' Moved image for cell 10; CheckPic then finds the emptied source slot.
                SChangeImage(PictureBox10, e.Data.GetData(DataFormats.Bitmap))
                Me.CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Slot 10 takes the parked name.
                    ImageFileName(10) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Loads pic.png into cell 10.
                    SChangeImage(PictureBox10, System.Drawing.Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    ' Image10.png round trip: detaches the cell image from both files.
                    PictureBox10.Image.Save(strPath0 & "Image10.png")
                    PictureBox10.Image.Dispose()
                    PictureBox10.Image = Nothing
                    PictureBox10.Image = FormB08.CreateImage(strPath0 & "Image10.png")
                    ' Records the clipboard name for cell 10.
                    ImageFileName(10) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With
L0:
        PictureBox10.SizeMode = PictureBoxSizeMode.Zoom

1000:   strPath00 = strPath0 & "image10.png"
        ' Deletes the temporary copy of cell 10.
        boolFile_Exists = System.IO.File.Exists(strPath00)   '①
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 10 entry: downloads the clipboard picture and picks the drop effect.
    ''' </summary>
    Private Sub PictureBox10_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox10.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then  'picImageに対して（マウス動作によるチェック）
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None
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
    ''' Cell 10 as drag source: emptied at the reported drop of a move.
    ''' </summary>
    Private Sub PictureBox10_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox10.QueryContinueDrag
        System.Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox10.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only a filled cell 10 can start a drag.
    ''' </summary>
    Private Sub PictureBox10_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseDown
        If PictureBox10.Image Is Nothing Then
        Else
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Drags cell 10's image and cleans up once the drag has finished.
    ''' </summary>
    Private Sub PictureBox10_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown Then
            PictureBox10.DoDragDrop(PictureBox10.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Picks the colour for cell 1. On OK the swatch shows it and strRGB(1) receives it in the
    ''' "R,G,B" form PrintPage parses; Cancel leaves both unchanged. ColorDialog1 is shared by every
    ''' swatch, so it opens on whatever colour was chosen last.
    ''' </summary>
    Private Sub PictureBox101_Click(sender As Object, e As EventArgs) Handles PictureBox101.Click

        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox101.BackColor = ColorDialog1.Color
        End If

        If dlgResult = DialogResult.OK Then
            PictureBox101.BackColor = ColorDialog1.Color
            ' The Byte components 0 to 255 are joined in decimal, e.g. R 0, G 128, B 255 gives
            ' "0,128,255", which PrintPage splits back into 0, 128 and 255.
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(1) = r & "," & g & "," & b
        End If

    End Sub

    ''' <summary>
    ''' Colour for cell 2, printed behind PictureBox2's image in the middle column of the first row.
    ''' </summary>
    Private Sub PictureBox102_Click(sender As Object, e As EventArgs) Handles PictureBox102.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox102.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox102.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            ' Same "R,G,B" form, stored for cell 2.
            strRGB(2) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 3, the right column of the first row.
    ''' </summary>
    Private Sub PictureBox103_Click(sender As Object, e As EventArgs) Handles PictureBox103.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox103.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox103.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(3) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 4, the left column of the second row.
    ''' </summary>
    Private Sub PictureBox104_Click(sender As Object, e As EventArgs) Handles PictureBox104.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox104.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox104.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(4) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 5, the middle column of the second row.
    ''' </summary>
    Private Sub PictureBox105_Click(sender As Object, e As EventArgs) Handles PictureBox105.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox105.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox105.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(5) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 6, the right column of the second row.
    ''' </summary>
    Private Sub PictureBox106_Click(sender As Object, e As EventArgs) Handles PictureBox106.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox106.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox106.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(6) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 7, the left column of the third row.
    ''' </summary>
    Private Sub PictureBox107_Click(sender As Object, e As EventArgs) Handles PictureBox107.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox107.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox107.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(7) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 8, the middle column of the third row.
    ''' </summary>
    Private Sub PictureBox108_Click(sender As Object, e As EventArgs) Handles PictureBox108.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox108.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox108.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(8) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 9, the right column of the third row.
    ''' </summary>
    Private Sub PictureBox109_Click(sender As Object, e As EventArgs) Handles PictureBox109.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox109.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox109.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(9) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 10, the left cell of the bottom row.
    ''' </summary>
    Private Sub PictureBox110_Click(sender As Object, e As EventArgs) Handles PictureBox110.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox110.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox110.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(10) = r & "," & g & "," & b
        End If
    End Sub

    ''' <summary>
    ''' Colour for cell 11, the wide bottom cell; its colour prints whether or not a picture is
    ''' present.
    ''' </summary>
    Private Sub PictureBox111_Click(sender As Object, e As EventArgs) Handles PictureBox111.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox111.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox111.BackColor = ColorDialog1.Color
            Dim r, g, b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(11) = r & "," & g & "," & b
        End If
    End Sub

End Class
