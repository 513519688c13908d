' Lays out and prints one page: a title image and a grid of two rows of three picture cells, each
' cell with its own background colour. PictureBox1 to PictureBox6 hold the cell images.
' PictureBox11 to PictureBox16 are colour swatches, and the colour picked on each is kept as
' "R,G,B" text in strRGB, which PrintPage parses back into brushes. Images arrive in two ways that
' share the flags intMove and intDrag. An outside drop places pic.png, which DragEnter has just
' downloaded using the clipboard text. A drag between cells moves the image, and CheckPic moves
' its name in ImageFileName along with it. The Load event runs Start and then ImageDelete, which
' set the paths, default colours, saved title files and drag flags before any cell is used.
Imports System.IO
Imports System.Net

Public Class FormP07
    ''' <summary>
    ''' 1 while an image is being dragged from one of this form's cells: MouseDown on a filled cell
    ''' sets it, and MouseMove clears it once DoDragDrop returns. 0 means a drop comes from outside
    ''' the form. DragEnter, DragDrop and QueryContinueDrag all branch on it.
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' MouseMove returns at once while this is 1; ImageDelete, MouseDown and MouseMove set it back
    ''' to 0.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' Address GetimgFileName downloads from; the outside-drop branch of each DragDrop sets it to
    ''' Nothing once the file has been placed.
    ''' </summary>
    Dim wvFaleName As String
    Dim MouseIsDown As Boolean = False 'マウスのボタンが押されているか調べるための変数
    ''' <summary>
    ''' 1 when pic.png may be placed by an outside drop; ImageDelete and GetimgFileName set it, and
    ''' a DragDrop that consumes the file sets it to 0, so a second outside drop without a new
    ''' DragEnter exits early.
    ''' </summary>
    Dim intDrag As Integer
    Dim strFilePic As String
    ''' <summary>
    ''' Temporary folder, ending in a backslash, that holds pic.png and the ImageNN.png copies;
    ''' Start sets it, so GetimgFileName and the drop handlers rely on Start having run.
    ''' </summary>
    Dim strPath0 As String
    ''' <summary>
    ''' Path of the temporary ImageNN.png that a DragDrop deletes at its end.
    ''' </summary>
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Background colour of cells 1 to 6 as decimal "R,G,B" text, for example "255,0,0"; index 0 is
    ''' not used. Start fills every entry with the grey the swatches start with, a swatch click
    ''' replaces one entry, and PrintPage splits each at its commas.
    ''' </summary>
    Public strRGB(6) As String
    ''' <summary>
    ''' Clipboard text recorded for the image in cells 1 to 6; index 0 is scratch space where
    ''' CheckPic parks the name of a cell that a move has just emptied.
    ''' </summary>
    Public ImageFileName(6) As String

    ''' <summary>
    ''' Loads an image without leaving its file in use: the picture read from the stream is copied
    ''' into a new Bitmap, and the source image and the stream are released before returning, so the
    ''' caller may delete or overwrite the file afterwards. Nothing here catches, so a missing or
    ''' non-image file raises to the caller.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New FileStream( _
          filename, _
          FileMode.Open, _
          FileAccess.Read _
        )
        Dim src As Image = Image.FromStream(fs)
        ' The caller keeps this copy; an image from FromStream needs its stream open for as long
        ' as it lives, which would keep the file open.
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function

    ''' <summary>
    ''' Empties every picture box, PictureBox0 included, disposing each image before dropping the
    ''' reference. It then puts the drag flags in their idle state: no move in progress, and intDrag
    ''' at 1 so the first outside drop is accepted.
    ''' </summary>
    Sub ImageDelete()

        If Not PictureBox0.Image Is Nothing Then  'ひらめくの背景削除
            PictureBox0.Image.Dispose()
            PictureBox0.Image = Nothing
        End If
        If Not PictureBox1.Image Is Nothing Then  'ひらめくの背景削除
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        If Not PictureBox2.Image Is Nothing Then  'ひらめくの背景削除
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If Not PictureBox3.Image Is Nothing Then  'ひらめくの背景削除
            PictureBox3.Image.Dispose()
            PictureBox3.Image = Nothing
        End If
        If Not PictureBox4.Image Is Nothing Then  'ひらめくの背景削除
            PictureBox4.Image.Dispose()
            PictureBox4.Image = Nothing
        End If
        If Not PictureBox5.Image Is Nothing Then  'ひらめくの背景削除
            PictureBox5.Image.Dispose()
            PictureBox5.Image = Nothing
        End If
        If Not PictureBox6.Image Is Nothing Then  'ひらめくの背景削除
            PictureBox6.Image.Dispose()
            PictureBox6.Image = Nothing
        End If
        Dim I As Integer = 0
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub

    ''' <summary>
    ''' The address is a fixed prefix plus the clipboard text, and the download is saved as pic.png
    ''' under strPath0. DownloadFile returns only after the file has been written.
    ''' </summary>
    Sub GetimgFileName()
        ' Set first, so even when the download fails the next outside drop still tries to load
        ' pic.png, and any error from that load goes to the drop handler's cleanup label.
        intDrag = 1
        ' Whatever text is on the clipboard when the drag enters a cell is taken as a file name
        ' under the png_files folder of the configured catalogue location.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" + My.Computer.Clipboard.GetText
        strFilePic = strPath0 & "pic.png"
        Dim wFileDLF As WebClient = Nothing
        ' New Uri raises if the combined text is not an absolute address; that exception is not
        ' caught here.
        Dim wUri As Uri = New Uri(wvFaleName)
        wFileDLF = New WebClient
        Try
            ' Only a WebException is caught, and it is ignored; the drop handlers then load
            ' whatever pic.png holds.
            wFileDLF.DownloadFile(wUri, strFilePic)
        Catch ex As WebException
        End Try
        wFileDLF.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the form position and folder paths, and makes cells 1 to 6 (not PictureBox0) accept
    ''' drops. Every cell gets the same grey background in both strRGB and its swatch. FormBc02's
    ''' rich text box is then rendered to the title image and saved as RTF. Both are written as
    ''' TextTitle0 and then copied over TextTitle, the file PrintPage reads, so a new layout starts
    ''' from a freshly written title.
    ''' </summary>
    Sub Start()
        Me.Left = 600
        Me.Top = 10

        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox5.AllowDrop = True
        PictureBox6.AllowDrop = True
        ' Built with &, so each entry reads "210,210,210", the same format a swatch click writes
        ' and PrintPage parses.
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210
        strRGB(5) = 210 & "," & 210 & "," & 210
        strRGB(6) = 210 & "," & 210 & "," & 210
        BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox11.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox13.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox14.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox15.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox16.BackColor = Color.FromArgb(210, 210, 210)
        Form2.strKubun = "new"

        ' The box is sized and centred before SaveControlImage is given it; PictureBox0_Click
        ' restores the same 804 by 92 size before showing FormBc02.
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 92
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts


        ' The picture used for printing and the editable RTF text are saved from the same box in
        ' one step, so they match.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p07\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p07\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        ' Overwrite is True, so an existing TextTitle.rtf or TextTitle.png is replaced instead of
        ' raising an error.
        File.Copy("c:\weldatec-mimenix\cbpic\p07\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p07\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\p07\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p07\TextTitle.png", True)

    End Sub

    ''' <summary>
    ''' Finds a cell whose name is still recorded but whose box is empty, meaning its image has just
    ''' been moved away. It moves that name into ImageFileName(0) and clears the cell's own slot.
    ''' Example: after cell 2 is dragged onto cell 5, QueryContinueDrag has emptied PictureBox2, so
    ''' ImageFileName(2) goes to slot 0, and cell 5's DragDrop copies it into ImageFileName(5).
    ''' Cells are checked 1 to 6 and each match overwrites slot 0, so if several qualify the
    ''' highest-numbered one wins; if none qualify, slot 0 stays empty.
    ''' </summary>
    Sub CheckPic()
        ' Cleared first so a name left from an earlier call is never handed to the drop target.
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


    End Sub

    ''' <summary>
    ''' Puts newImage into the box and then disposes the box's previous image, if it had one. The
    ''' new image is assigned before the old one is disposed, so the box is never left showing a
    ''' disposed bitmap. Passing no image empties the box and frees the old one.
    ''' </summary>
    Shared Sub SChangeImage(ByVal myPictureBox As PictureBox,
                        Optional ByVal newImage As Image = Nothing)

        With myPictureBox
            Dim Temp As Image = .Image
            If Not (Temp Is Nothing) Then
                .Image = newImage
                Temp.Dispose()
                Temp = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub

    ''' <summary>
    ''' Draws the whole layout on a single page: a white background, the saved title image, then six
    ''' 124-unit cells in two rows of three, and finally the credit line from Form2. Each cell is
    ''' filled with its strRGB colour and overlaid with its picture. Setting Form2.TextBox_PDF to
    ''' "1" moves everything 15 units right through DX; any other text leaves DX at 0. The title is
    ''' reloaded from TextTitle.png on each print, so it shows whatever was last written there.
    ''' </summary>
    Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Width and height of each cell's coloured square; pictures are drawn 5 units in from its
        ' top-left corner.
        Dim Y_L As Integer = 124 '横長さ
        Dim Y_T As Integer = 124

        Dim DX As Single
        Dim DY As Single
        Dim intLocationE As Integer()
        ReDim intLocationE(2)
        Dim intC1 As Integer
        Dim intC2 As Integer
        Dim intC3 As Integer
        Dim intLen As Integer

        If Form2.TextBox_PDF.Text = "1" Then
            DX = 15 'PDF読込大きさ調整用
        Else
            DX = 0
        End If
        Dim Xx As Single = 0 + DX  'X軸プラス分 横縦比0.6
        Dim Yy As Single = 0 'Y軸プラス分
        Dim qb As Single = 1.2
        Dim qbe As Single = 1.2
        ' Each picture is drawn at 1.2 times PictureBox11's size rather than its own, so all six
        ' come out the same size. For instance, a 95 by 95 swatch gives 114 by 114, which fills a
        ' 124 cell less 5 units on each side.
        Dim DqbX As Single = PictureBox11.Width * qb
        Dim DqbY As Single = PictureBox11.Height * qbe
        Dim myBrush As New SolidBrush(Color.FromArgb(255, 255, 255))
        ' The 600 by 400 white area from the page origin is painted before anything else, so every
        ' later shape lies on white.
        e.Graphics.FillRectangle(myBrush, 0, 0, 600, 400)

        ' FromFile keeps TextTitle.png open until imageTitle is disposed near the end of this
        ' handler, and raises if the file is missing.
        Dim imageTitle As System.Drawing.Image = System.Drawing.Bitmap.FromFile("c:\weldatec-mimenix\cbpic\p07\TextTitle.png")
        e.Graphics.DrawImage(imageTitle, Xx + 30, Yy + 13, 500, 57)

        ' Splits "R,G,B" at its first and last commas with 1-based Mid, and each piece becomes an
        ' Integer on assignment. For "255,0,0", IndexOf gives 3, LastIndexOf 5 and Length 7, so
        ' the pieces are Mid(s,1,3)="255", Mid(s,5,1)="0" and Mid(s,7,1)="0". The +2 steps past
        ' the comma because IndexOf counts from 0 while Mid counts from 1.
        intLocationE(1) = strRGB(1).IndexOf(",")  '1939
        intLocationE(2) = strRGB(1).LastIndexOf(",") '3719
        intLen = strRGB(1).Length
        intC1 = Mid(strRGB(1), 1, intLocationE(1)) '1939のとき　210
        intC2 = Mid(strRGB(1), intLocationE(1) + 2, intLocationE(2) - intLocationE(1) - 1) '1939のとき 3719-1939-1=1779 210
        intC3 = Mid(strRGB(1), intLocationE(2) + 2, intLen - intLocationE(2) - 1) '3719のとき　200
        ' With three values FromArgb gives an opaque colour; each value must lie between 0 and
        ' 255, which holds for anything Start or a swatch click writes.
        Dim myBrush11 As New SolidBrush(Color.FromArgb(intC1, intC2, intC3))
        ' Cell 1 sits at x 50, y 75; the other cells use x 217 and 390 in the same row, and y 210
        ' for the second row.
        e.Graphics.FillRectangle(myBrush11, Xx + 50, Yy + 75, Y_L, Y_T)
        Dim oImage1 As Image
        oImage1 = PictureBox1.Image
        ' With no picture, the coloured square is painted over in white, so a cell's colour only
        ' prints behind an image.
        If Not oImage1 Is Nothing Then
            e.Graphics.DrawImage(oImage1, Xx + 55, Yy + 80, DqbX, DqbY)
        Else
            Dim myBrush111 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush111, Xx + 50, Yy + 75, Y_L, Y_T)
            myBrush111.Dispose()
        End If
        ' Cell 2: the same parse and drawing as cell 1, at x 217 in the top row.
        intLocationE(1) = strRGB(2).IndexOf(",")  '1939
        intLocationE(2) = strRGB(2).LastIndexOf(",") '3719
        intLen = strRGB(2).Length
        intC1 = Mid(strRGB(2), 1, intLocationE(1)) '1939のとき　210
        intC2 = Mid(strRGB(2), intLocationE(1) + 2, intLocationE(2) - intLocationE(1) - 1) '1939のとき 3719-1939-1=1779 210
        intC3 = Mid(strRGB(2), intLocationE(2) + 2, intLen - intLocationE(2) - 1) '3719のとき　200
        Dim myBrush1 As New SolidBrush(Color.FromArgb(intC1, intC2, intC3))
        e.Graphics.FillRectangle(myBrush1, Xx + 217, Yy + 75, Y_L, Y_T)
        Dim oImage2 As Image
        oImage2 = PictureBox2.Image
        If Not oImage2 Is Nothing Then
            e.Graphics.DrawImage(oImage2, Xx + 222, Yy + 80, DqbX, DqbY)
        Else
            Dim myBrush12 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush12, Xx + 217, Yy + 75, Y_L, Y_T)
            myBrush12.Dispose()
        End If
        ' Cell 3, at the right of the top row (x 390).
        intLocationE(1) = strRGB(3).IndexOf(",")  '1939
        intLocationE(2) = strRGB(3).LastIndexOf(",") '3719
        intLen = strRGB(3).Length
        intC1 = Mid(strRGB(3), 1, intLocationE(1)) '1939のとき　210
        intC2 = Mid(strRGB(3), intLocationE(1) + 2, intLocationE(2) - intLocationE(1) - 1) '1939のとき 3719-1939-1=1779 210
        intC3 = Mid(strRGB(3), intLocationE(2) + 2, intLen - intLocationE(2) - 1) '3719のとき　200
        Dim myBrush2 As New SolidBrush(Color.FromArgb(intC1, intC2, intC3))
        e.Graphics.FillRectangle(myBrush2, Xx + 390, Yy + 75, Y_L, Y_T)
        Dim oImage3 As Image
        oImage3 = PictureBox3.Image
        If Not oImage3 Is Nothing Then
            e.Graphics.DrawImage(oImage3, Xx + 395, Yy + 80, DqbX, DqbY)
        Else
            Dim myBrush13 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush13, Xx + 390, Yy + 75, Y_L, Y_T)
            myBrush13.Dispose()
        End If
        ' Cell 4 starts the second row at y 210, under cell 1.
        intLocationE(1) = strRGB(4).IndexOf(",")  '1939
        intLocationE(2) = strRGB(4).LastIndexOf(",") '3719
        intLen = strRGB(4).Length
        intC1 = Mid(strRGB(4), 1, intLocationE(1)) '1939のとき　210
        intC2 = Mid(strRGB(4), intLocationE(1) + 2, intLocationE(2) - intLocationE(1) - 1) '1939のとき 3719-1939-1=1779 210
        intC3 = Mid(strRGB(4), intLocationE(2) + 2, intLen - intLocationE(2) - 1) '3719のとき　200
        Dim myBrush3 As New SolidBrush(Color.FromArgb(intC1, intC2, intC3))
        e.Graphics.FillRectangle(myBrush3, Xx + 50, Yy + 210, Y_L, Y_T)
        Dim oImage4 As Image
        oImage4 = PictureBox4.Image
        If Not oImage4 Is Nothing Then
            e.Graphics.DrawImage(oImage4, Xx + 55, Yy + 215, DqbX, DqbY)
        Else
            Dim myBrush113 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush113, Xx + 50, Yy + 210, Y_L, Y_T)
            myBrush113.Dispose()
        End If
        ' Cell 5, in the middle of the second row.
        intLocationE(1) = strRGB(5).IndexOf(",")  '1939
        intLocationE(2) = strRGB(5).LastIndexOf(",") '3719
        intLen = strRGB(5).Length
        intC1 = Mid(strRGB(5), 1, intLocationE(1)) '1939のとき　210
        intC2 = Mid(strRGB(5), intLocationE(1) + 2, intLocationE(2) - intLocationE(1) - 1) '1939のとき 3719-1939-1=1779 210
        intC3 = Mid(strRGB(5), intLocationE(2) + 2, intLen - intLocationE(2) - 1) '3719のとき　200
        Dim myBrush4 As New SolidBrush(Color.FromArgb(intC1, intC2, intC3))
        e.Graphics.FillRectangle(myBrush4, Xx + 217, Yy + 210, Y_L, Y_T)
        Dim oImage5 As Image
        oImage5 = PictureBox5.Image
        If Not oImage5 Is Nothing Then
            e.Graphics.DrawImage(oImage5, Xx + 222, Yy + 215, DqbX, DqbY)
        Else
            Dim myBrush114 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush114, Xx + 217, Yy + 210, Y_L, Y_T)
            myBrush114.Dispose()
        End If
        ' Cell 6, at the lower right.
        intLocationE(1) = strRGB(6).IndexOf(",")  '1939
        intLocationE(2) = strRGB(6).LastIndexOf(",") '3719
        intLen = strRGB(6).Length
        intC1 = Mid(strRGB(6), 1, intLocationE(1)) '1939のとき　210
        intC2 = Mid(strRGB(6), intLocationE(1) + 2, intLocationE(2) - intLocationE(1) - 1) '1939のとき 3719-1939-1=1779 210
        intC3 = Mid(strRGB(6), intLocationE(2) + 2, intLen - intLocationE(2) - 1) '3719のとき　200
        Dim myBrush5 As New SolidBrush(Color.FromArgb(intC1, intC2, intC3))
        e.Graphics.FillRectangle(myBrush5, Xx + 390, Yy + 210, Y_L, Y_T)
        Dim oImage6 As Image
        oImage6 = PictureBox6.Image
        If Not oImage6 Is Nothing Then
            e.Graphics.DrawImage(oImage6, Xx + 395, Yy + 215, DqbX, DqbY)
        Else
            Dim myBrush115 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush115, Xx + 390, Yy + 210, Y_L, Y_T)
            myBrush115.Dispose()
        End If


        ' The title image and the colour brushes are disposed here; the white brushes of the
        ' empty-cell branches were already disposed inside those branches.
        imageTitle.Dispose()
        myBrush.Dispose()
        myBrush11.Dispose()
        myBrush1.Dispose()
        myBrush2.Dispose()
        myBrush3.Dispose()
        myBrush4.Dispose()
        myBrush5.Dispose()

        ' The credit line sits at x 187 plus DX and y 345, below the second row of cells, which
        ' ends at 210 + 124 = 334.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + DX, 345)

        '改ページへ
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Handles both kinds of drop onto cell 1. During a move between cells (intMove 1), it takes
    ''' the bitmap from the drag data and lets CheckPic find the emptied source cell, then carries
    ''' that cell's name over. For an outside drop (intMove 0), it places pic.png, which DragEnter
    ''' downloaded, if intDrag still allows it. The normal path and any error both end at label
    ''' 1000, which sets Zoom and deletes the temporary Image01.png.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        Dim strDropFiles As String()
        ' On Error GoTo sends any failure, such as a missing or unreadable pic.png, to the cleanup
        ' at label 1000 instead of raising it.
        On Error GoTo 1000
        strDropFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox1
            If intMove = 1 Then 'ドラッグ操作のとき
                'データがビットマップであったときは、それをPictureBoxに表示する
                SChangeImage(PictureBox1, DirectCast(e.Data.GetData(DataFormats.Bitmap), Image))
                ' By now QueryContinueDrag has emptied the source cell, so CheckPic moves its name
                ' into slot 0. Dropping a cell onto itself fills the box again before this call,
                ' so slot 0 stays empty and the name is kept. Dropping onto a filled cell disposes
                ' its old picture inside SChangeImage, and its name is replaced below.
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then 'システムのファイル選択の時
                ' intDrag is 1 only if no outside drop has used pic.png since the last DragEnter
                ' or ImageDelete; otherwise the handler exits at once and skips the cleanup at
                ' label 1000.
                If intDrag = 1 Then
                    ' Image.FromFile keeps pic.png open. So the picture is saved as Image01.png,
                    ' disposed to release pic.png, and replaced by a copy from CreateImage, which
                    ' leaves neither file in use. The next download can then overwrite pic.png,
                    ' and Image01.png can be deleted below.
                    SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox1.Image.Save(strPath0 & "Image01.png")
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                    PictureBox1.Image = CreateImage(strPath0 & "Image01.png")
                    ' The clipboard is read again at drop time, so the recorded name matches the
                    ' download only if the clipboard has not changed since DragEnter.
                    ImageFileName(1) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With

1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        ' The lower-case image01.png names the same file as Image01.png, because Windows file
        ' names ignore case.
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then My.Computer.FileSystem.DeleteFile(strPath00)

    End Sub

    ''' <summary>
    ''' Runs each time a drag enters cell 1 and first downloads the clipboard-named file into
    ''' pic.png, so even a move between cells starts a download. The effect then depends on intMove:
    ''' an outside drag is offered Copy, and a move between cells is offered Move when bitmap data
    ''' is present, otherwise None.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        ' Copy is the default; it stays when intMove is neither 0 nor 1, and when an outside drag
        ' carries no file list while intDrag is 1.
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグされているデータがDragDropEffectsの形式の時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                ' Move is one of the two effects MouseMove allows in DoDragDrop.
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised on the cell an image is dragged from, and the action is written to the console on
    ''' each call. When the mouse is released over a target during a move, the source box is emptied
    ''' before the target's DragDrop runs. This is what lets CheckPic tell which cell the image
    ''' left. The old image is only unlinked here, not disposed.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag1(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        'ドラッグの移動が終了して、Dropの時

        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move only when the cell holds a picture; pressing on an empty cell leaves intMove at
    ''' 0, so nothing is dragged.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If Not PictureBox1.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The first movement after an armed MouseDown starts the drag. DoDragDrop does not return
    ''' until the image is dropped or the drag is cancelled, and the drop handlers run meanwhile, so
    ''' intMove is still 1 for them. If another target accepts the image, the source is emptied and
    ''' CheckPic here parks its name in slot 0. The flags are reset on each move, armed or not.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then Return
        If MouseIsDown Then
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub

    ''' <summary>
    ''' Cell 2 counterpart of PictureBox1_DragDrop, with ImageFileName(2) as the name slot and
    ''' Image02.png as the temporary copy.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        Dim strDropFiles As String()
        On Error GoTo 1000
        strDropFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox2
            If intMove = 1 Then 'ドラッグ操作のとき
                'データがビットマップであったときは、それをPictureBoxに表示する
                SChangeImage(PictureBox2, DirectCast(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then 'システムのファイル選択の時
                If intDrag = 1 Then
                    SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox2.Image.Save(strPath0 & "Image02.png")
                    PictureBox2.Image.Dispose()
                    PictureBox2.Image = Nothing
                    PictureBox2.Image = CreateImage(strPath0 & "Image02.png")
                    ImageFileName(2) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With

1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then My.Computer.FileSystem.DeleteFile(strPath00)
    End Sub

    ''' <summary>
    ''' As for cell 1, each entry into cell 2 first downloads the clipboard-named file into pic.png.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox2.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグされているデータがDragDropEffectsの形式の時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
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
    ''' Empties cell 2 when an image dragged from it is dropped, before the target's DragDrop runs.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        'ドラッグの移動が終了して、Dropの時
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox2.Image = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Arms a move from cell 2 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        If Not PictureBox2.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the drag from cell 2, then resets the flags as in PictureBox1_MouseMove.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then Return
        If MouseIsDown Then
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub

    ''' <summary>
    ''' Lets the user pick the background of cell 1. On OK, the swatch takes the colour and
    ''' strRGB(1) gets its channels as decimal text; pure blue, for example, becomes "0,0,255".
    ''' Cancel leaves both unchanged. ColorDialog1 serves all six swatches and keeps its Color
    ''' between calls, so it opens on the colour last chosen for any of them.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
            ' Byte values joined with & become unpadded decimal text, so lengths vary ("0,0,255"
            ' has 7 characters); that is why PrintPage splits at the commas rather than at fixed
            ' positions.
            Dim sR, sG, sB As Byte
            With ColorDialog1
                sR = .Color.R
                sG = .Color.G
                sB = .Color.B
            End With
            strRGB(1) = sR & "," & sG & "," & sB
        End If
    End Sub

    ''' <summary>
    ''' Swatch for cell 2, writing strRGB(2) in the same way.
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
            Dim sR, sG, sB As Byte
            With ColorDialog1
                sR = .Color.R
                sG = .Color.G
                sB = .Color.B
            End With
            strRGB(2) = sR & "," & sG & "," & sB
        End If
    End Sub


    ''' <summary>
    ''' Clicking the title area opens FormBc02 with RichTextBox1 at the same 804 by 92 size Start
    ''' used. PictureBox0 takes no drops, and ImageDelete empties it on load.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 92
        FormBc02.Show()
    End Sub

    ''' <summary>
    ''' Cell 3 counterpart of PictureBox1_DragDrop, keeping its name in ImageFileName(3) and using
    ''' Image03.png as the temporary copy.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop
        Dim strDropFiles As String()
        On Error GoTo 1000
        strDropFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox3
            If intMove = 1 Then 'ドラッグ操作のとき
                'データがビットマップであったときは、それをPictureBoxに表示する
                SChangeImage(PictureBox3, DirectCast(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then 'システムのファイル選択の時
                If intDrag = 1 Then
                    SChangeImage(PictureBox3, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox3.Image.Save(strPath0 & "Image03.png")
                    PictureBox3.Image.Dispose()
                    PictureBox3.Image = Nothing
                    PictureBox3.Image = CreateImage(strPath0 & "Image03.png")
                    ImageFileName(3) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With

1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image03.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then My.Computer.FileSystem.DeleteFile(strPath00)
    End Sub

    ''' <summary>
    ''' Cell 3 entry handler; it downloads into the same shared pic.png as every other cell.
    ''' </summary>
    Private Sub PictureBox3_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox3.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグされているデータがDragDropEffectsの形式の時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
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
    ''' Empties cell 3 when an image dragged from it is dropped.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        'ドラッグの移動が終了して、Dropの時
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox3.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        If Not PictureBox3.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the drag from cell 3; the flags are reset whether or not a drag ran.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then Return
        If MouseIsDown Then
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub

    ''' <summary>
    ''' Swatch for cell 3, writing strRGB(3).
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
            Dim sR, sG, sB As Byte
            With ColorDialog1
                sR = .Color.R
                sG = .Color.G
                sB = .Color.B
            End With
            strRGB(3) = sR & "," & sG & "," & sB
        End If
    End Sub

    ''' <summary>
    ''' Cell 4 counterpart of PictureBox1_DragDrop, with ImageFileName(4) and Image04.png.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop
        Dim strDropFiles As String()
        On Error GoTo 1000
        strDropFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox4
            If intMove = 1 Then 'ドラッグ操作のとき
                'データがビットマップであったときは、それをPictureBoxに表示する
                SChangeImage(PictureBox4, DirectCast(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then 'システムのファイル選択の時
                If intDrag = 1 Then
                    SChangeImage(PictureBox4, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox4.Image.Save(strPath0 & "Image04.png")
                    PictureBox4.Image.Dispose()
                    PictureBox4.Image = Nothing
                    PictureBox4.Image = CreateImage(strPath0 & "Image04.png")
                    ImageFileName(4) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With

1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image04.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then My.Computer.FileSystem.DeleteFile(strPath00)
    End Sub

    ''' <summary>
    ''' Cell 4 entry handler, the same as cell 1's.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox4.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグされているデータがDragDropEffectsの形式の時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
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
    ''' Empties cell 4 when an image dragged from it is dropped.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        'ドラッグの移動が終了して、Dropの時
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox4.Image = Nothing
            End If
        End If
    End Sub


    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        If Not PictureBox4.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the drag from cell 4 and then resets the flags.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then Return
        If MouseIsDown Then
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub

    ''' <summary>
    ''' Swatch for cell 4, the first cell of the second row when printed, writing strRGB(4).
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
            Dim sR, sG, sB As Byte
            With ColorDialog1
                sR = .Color.R
                sG = .Color.G
                sB = .Color.B
            End With
            strRGB(4) = sR & "," & sG & "," & sB
        End If
    End Sub

    ''' <summary>
    ''' Cell 5 counterpart of PictureBox1_DragDrop, with ImageFileName(5) and Image05.png.
    ''' </summary>
    Private Sub PictureBox5_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox5.DragDrop
        Dim strDropFiles As String()
        On Error GoTo 1000
        strDropFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox5
            If intMove = 1 Then 'ドラッグ操作のとき
                'データがビットマップであったときは、それをPictureBoxに表示する
                SChangeImage(PictureBox5, DirectCast(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(5) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then 'システムのファイル選択の時
                If intDrag = 1 Then
                    SChangeImage(PictureBox5, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox5.Image.Save(strPath0 & "Image05.png")
                    PictureBox5.Image.Dispose()
                    PictureBox5.Image = Nothing
                    PictureBox5.Image = CreateImage(strPath0 & "Image05.png")
                    ImageFileName(5) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With

1000:
        PictureBox5.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image05.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then My.Computer.FileSystem.DeleteFile(strPath00)
    End Sub

    ''' <summary>
    ''' Cell 5 entry handler, the same as cell 1's.
    ''' </summary>
    Private Sub PictureBox5_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox5.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグされているデータがDragDropEffectsの形式の時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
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
    ''' Empties cell 5 when an image dragged from it is dropped.
    ''' </summary>
    Private Sub PictureBox5_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        'ドラッグの移動が終了して、Dropの時
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox5.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown
        If Not PictureBox5.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the drag from cell 5 and then resets the flags.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseMove
        If intDelete = 1 Then Return
        If MouseIsDown Then
            PictureBox5.DoDragDrop(PictureBox5.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub

    ''' <summary>
    ''' Swatch for cell 5, writing strRGB(5).
    ''' </summary>
    Private Sub PictureBox15_Click(sender As Object, e As EventArgs) Handles PictureBox15.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox15.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox15.BackColor = ColorDialog1.Color
            Dim sR, sG, sB As Byte
            With ColorDialog1
                sR = .Color.R
                sG = .Color.G
                sB = .Color.B
            End With
            strRGB(5) = sR & "," & sG & "," & sB
        End If
    End Sub

    ''' <summary>
    ''' Cell 6 counterpart of PictureBox1_DragDrop, with ImageFileName(6) and Image06.png.
    ''' </summary>
    Private Sub PictureBox6_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox6.DragDrop
        Dim strDropFiles As String()
        On Error GoTo 1000
        strDropFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox6
            If intMove = 1 Then 'ドラッグ操作のとき
                'データがビットマップであったときは、それをPictureBoxに表示する
                SChangeImage(PictureBox6, DirectCast(e.Data.GetData(DataFormats.Bitmap), Image))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(6) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then 'システムのファイル選択の時
                If intDrag = 1 Then
                    SChangeImage(PictureBox6, Image.FromFile(strFilePic))
                    wvFaleName = Nothing
                    intDrag = 0
                    PictureBox6.Image.Save(strPath0 & "Image06.png")
                    PictureBox6.Image.Dispose()
                    PictureBox6.Image = Nothing
                    PictureBox6.Image = CreateImage(strPath0 & "Image06.png")
                    ImageFileName(6) = My.Computer.Clipboard.GetText
                Else
                    Exit Sub
                End If
            End If
        End With

1000:
        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image06.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then My.Computer.FileSystem.DeleteFile(strPath00)
    End Sub

    ''' <summary>
    ''' Cell 6 entry handler, the same as cell 1's.
    ''' </summary>
    Private Sub PictureBox6_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox6.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'ドラッグされているデータがDragDropEffectsの形式の時
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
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
    ''' Empties cell 6 when an image dragged from it is dropped.
    ''' </summary>
    Private Sub PictureBox6_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox6.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())

        'ドラッグの移動が終了して、Dropの時
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox6.Image = Nothing
            End If
        End If
    End Sub

    Private Sub PictureBox6_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseDown
        If Not PictureBox6.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the drag from cell 6 and then resets the flags.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseMove
        If intDelete = 1 Then Return
        If MouseIsDown Then
            PictureBox6.DoDragDrop(PictureBox6.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub

    ''' <summary>
    ''' Swatch for cell 6, writing strRGB(6).
    ''' </summary>
    Private Sub PictureBox16_Click(sender As Object, e As EventArgs) Handles PictureBox16.Click
        Dim dlgResult As DialogResult = ColorDialog1.ShowDialog()
        If dlgResult = DialogResult.OK Then
            PictureBox16.BackColor = ColorDialog1.Color
        End If
        If dlgResult = DialogResult.OK Then
            PictureBox16.BackColor = ColorDialog1.Color
            Dim sR, sG, sB As Byte
            With ColorDialog1
                sR = .Color.R
                sG = .Color.G
                sB = .Color.B
            End With
            strRGB(6) = sR & "," & sG & "," & sB
        End If
    End Sub


    ''' <summary>
    ''' Positions the form and clears FormBc02's text before Start, so the title image and RTF that
    ''' Start saves come from an empty box. ImageDelete then clears every picture and resets the
    ''' drag flags. Both must run before any drag, since Start sets strPath0 and ImageDelete sets
    ''' intDrag.
    ''' </summary>
    Private Sub FormP07_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Left = 600
        Me.Top = 10
        BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing
        Call Start()

        ImageDelete()
    End Sub

End Class
