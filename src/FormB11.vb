' Lays out twelve picture cells in a three-column, four-row grid, each with its own frame colour,
' and prints them on one page with a title image and a credit line. A picture enters a cell in one
' of two ways. In a catalogue drop, DragEnter calls GetimgFileName to download the file named by
' the clipboard text into pic.png, and the cell's DragDrop loads it. In a move, MouseDown and
' MouseMove drag one cell's image into another, and QueryContinueDrag empties the source.
' ImageFileName keeps each cell's catalogue name with its picture, using slot 0 as a hand-off that
' CheckPic fills; strRGB holds the page colour in slot 0 and each frame colour as "R,G,B" text in
' slots 1 to 12. The shared flags intMove and intDrag choose which drop path runs, and Load must
' call Start before ImageDelete.
Imports System.IO
Public Class FormB11

    ''' <summary>
    ''' 1 from a MouseDown on a filled cell until the next MouseMove over a cell resets it, marking
    ''' the drag as a move between cells; 0 makes a drop a catalogue drop.
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' When 1, the cell MouseMove handlers return at once, without starting a drag or resetting the
    ''' press state; MouseDown and ImageDelete set it back to 0.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' Full download address built by GetimgFileName; a catalogue drop sets it to Nothing after
    ''' placing the picture.
    ''' </summary>
    Dim wvFaleName As String
    ''' <summary>
    ''' Set by MouseDown on a cell that has a picture; the first MouseMove after that starts the
    ''' drag and then clears it, so one press starts at most one drag.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 means a downloaded pic.png is waiting to be placed; a catalogue drop consumes it and sets
    ''' 0, after which a drop with intMove 0 exits unchanged until a DragEnter sets it to 1 again.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Path of pic.png in the temporary folder: the download target of GetimgFileName and the file
    ''' every catalogue drop loads.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' strPath0 is the temporary folder and ends in a backslash so that file names can be appended;
    ''' strPath00 holds the per-cell copy that a drop deletes when it finishes.
    ''' </summary>
    Dim strPath0, strPath00 As String
    ''' <summary>
    ''' Root folder set by Start, from which strPath0 and the title file paths are formed.
    ''' </summary>
    Dim strPathMain As String
    ''' <summary>
    ''' Result of the existence check each drop makes before deleting its temporary copy.
    ''' </summary>
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Colours as "R,G,B" text, parsed by PrintPage: index 0 is the page background and 1 to 12 are
    ''' the frames of PictureBox1 to PictureBox12. With upper bound 13 the array has 14 slots; the
    ''' loops here fill 0 to 12.
    ''' </summary>
    Public strRGB(13) As String
    ''' <summary>
    ''' Catalogue name of each cell's picture, taken from the clipboard when the picture is dropped;
    ''' 1 to 12 match the cells and 0 is the hand-off slot that CheckPic writes during a move.
    ''' </summary>
    Public ImageFileName(13) As String
    ''' <summary>
    ''' Returns a separate Bitmap copy of the file and closes the stream, so the file is not held
    ''' open and a drop handler can delete it right after loading. A missing file throws from the
    ''' FileStream constructor.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim strm As New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        Dim src As Image = Image.FromStream(strm)
        ' An image from FromStream needs its stream kept open while it lives, so the pixels are
        ' copied into a new Bitmap before both the source image and the stream are released.
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        strm.Close()
        Return img
    End Function
    ''' <summary>
    ''' Empties the board. It disposes every cell picture, clears all names, sets every frame entry
    ''' to "210,210,210" and the page to white, and arms a catalogue drop. Frame colours on screen
    ''' are not touched.
    ''' </summary>
    Sub ImageDelete()

        ' Each cell's image is disposed before its reference is cleared, which frees the bitmap at
        ' once; a cell that is already empty is skipped.
        If Not PictureBox1.Image Is Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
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
        If Not PictureBox5.Image Is Nothing Then
            PictureBox5.Image.Dispose()
            PictureBox5.Image = Nothing
        End If
        If Not PictureBox6.Image Is Nothing Then
            PictureBox6.Image.Dispose()
            PictureBox6.Image = Nothing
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
        ' intLoop starts at 0, so the loop runs for indices 0 to 12 and leaves slot 13 of both
        ' arrays as it was.
        Dim intLoop As Integer
        Do Until intLoop = 13
            ImageFileName(intLoop) = ""
            strRGB(intLoop) = "210,210,210"
            intLoop = intLoop + 1
        Loop
        ' Slot 0 is the page colour, not a frame, so it is set apart after the loop has given it
        ' 210.
        strRGB(0) = "255,255,255"
        ' With both flags at 0, the next drop into any cell is handled as a catalogue drop, not a
        ' move.
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Builds the download address from the clipboard text, which must hold the catalogue file
    ''' name. It then fetches that file into pic.png in the temporary folder.
    ''' </summary>
    Sub GetimgFileName()
        ' This runs on every DragEnter, including those during a move between cells, so the
        ' catalogue drop is armed again each time.
        intDrag = 1

        ' The clipboard text is appended unchanged, so it must be the bare file name; only a
        ' WebException from the download is caught below, so an address the Uri constructor
        ' rejects throws out of this method.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText
        ' Every download overwrites the same pic.png, so a drop can only place the file from the
        ' most recent DragEnter.
        strFilePic = strPath0 & "pic.png"
        Dim Downloader As System.Net.WebClient = Nothing
        Dim u As New Uri(wvFaleName)
        Downloader = New System.Net.WebClient()
        ' Returns once the download has finished. pic.png is read later, by the drop handler of
        ' the cell the picture lands on. A failed download is ignored here.
        Try
            Downloader.DownloadFile(u, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        ' Releases the WebClient whether the download succeeded or raised a WebException.
        Downloader.Dispose()
    End Sub
    Sub Start()
        Me.Left = 600
        Me.Top = 10
        ' All file paths below hang off this root; strPath0 becomes its temporary subfolder, which
        ' holds pic.png and the per-cell copies.
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        ' Drag events reach a cell only when AllowDrop is true; without these lines none of the
        ' DragEnter or DragDrop handlers below would run.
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
        PictureBox12.AllowDrop = True
        ' Load runs ImageDelete after Start, which replaces these values with the same 210 for the
        ' frames and 255 for the page.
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
        strRGB(12) = 210 & "," & 210 & "," & 210
        ' The form and FormBc01's text box start white, matching the strRGB(0) that ImageDelete
        ' sets right after Start.
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc01.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        ' The frame swatches start at the same 210 grey as strRGB 1 to 12. ImageDelete does not
        ' touch them, so they show this grey until a colour is picked.
        PictureBox101.BackColor = Color.FromArgb(210, 210, 210)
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
        PictureBox112.BackColor = Color.FromArgb(210, 210, 210)
        Form2.strKubun = "new"
        ' Formats FormBc02's text box, whose text Load has cleared just before Start runs.
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' Saves the text box as an image and as RTF, then copies both over TextTitle.png and
        ' TextTitle.rtf, replacing any existing copies. PrintPage draws TextTitle.png, so it
        ' prints what is saved here until those files are rewritten.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\b11\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b11\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        File.Copy("c:\weldatec-mimenix\cbpic\b11\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b11\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\b11\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b11\TextTitle.png", True)

    End Sub
    ''' <summary>
    ''' Finds a cell that still has a name but no picture, as the source of a move does once
    ''' QueryContinueDrag has cleared it, moves that name into slot 0 and blanks it in the cell.
    ''' Slot 0 is reset first so that "" means no such cell was found. If several cells qualify, the
    ''' highest-numbered one wins because later checks overwrite slot 0. Example: ImageFileName(4) =
    ''' "x" with PictureBox4 empty leaves slot 0 = "x" and slot 4 = "".
    ''' </summary>
    Sub CheckPic()
        ImageFileName(0) = ""
        If Not ImageFileName(1) = "" And PictureBox1.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""
        End If
        If Not ImageFileName(2) = "" And PictureBox2.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(2)
            ImageFileName(2) = ""
        End If
        If Not ImageFileName(3) = "" And PictureBox3.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(3)
            ImageFileName(3) = ""
        End If
        If Not ImageFileName(4) = "" And PictureBox4.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(4)
            ImageFileName(4) = ""
        End If
        If Not ImageFileName(5) = "" And PictureBox5.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(5)
            ImageFileName(5) = ""
        End If
        If Not ImageFileName(6) = "" And PictureBox6.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(6)
            ImageFileName(6) = ""
        End If
        If Not ImageFileName(7) = "" And PictureBox7.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(7)
            ImageFileName(7) = ""
        End If
        If Not ImageFileName(8) = "" And PictureBox8.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(8)
            ImageFileName(8) = ""
        End If
        If Not ImageFileName(9) = "" And PictureBox9.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(9)
            ImageFileName(9) = ""
        End If
        If Not ImageFileName(10) = "" And PictureBox10.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(10)
            ImageFileName(10) = ""
        End If
        If Not ImageFileName(11) = "" And PictureBox11.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(11)
            ImageFileName(11) = ""
        End If
        If Not ImageFileName(12) = "" And PictureBox12.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(12)
            ImageFileName(12) = ""
        End If
    End Sub
    ''' <summary>
    ''' Assigns the new image before disposing the old one, so the box is not left pointing at a
    ''' disposed image; passing Nothing simply empties the box. In a drop back onto its own cell,
    ''' the source has already been set to Nothing, so the dragged bitmap is assigned without being
    ''' disposed.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim oldImage As Image = .Image
            If Not oldImage Is Nothing Then
                .Image = newImage
                oldImage.Dispose()
                oldImage = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears FormBc02's text before Start, so the title files Start writes are made from empty
    ''' text; ImageDelete then resets the board and replaces the colour slots Start has just filled.
    ''' </summary>
    Private Sub FormB11_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing
        Start()
        ImageDelete()
    End Sub

    ''' <summary>
    ''' Draws one page: the page colour over the whole sheet, the title image, twelve framed cells
    ''' and the credit line, with HasMorePages false so printing stops after this page. Cells sit in
    ''' three columns with x at 57, 304 and 551, and in four rows with y at 15, 250, 480 and 710;
    ''' all x values move 15 right when Form2.TextBox_PDF holds "1".
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As _
    System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim img1, img2, img3, img4 As Image
        Dim img5, img6, img7, img8 As Image
        Dim img9, img10, img11, img12 As Image

        ' Size of each frame rectangle; FillRectangle receives intHA as the width and intWS as the
        ' height, both 206.
        Dim intHA As Integer = 206
        Dim intWS As Integer = 206
        Dim fltWS As Single
        Dim fltHA As Single
        Dim fltextWS1 As Single
        Dim fltextHA As Single
        Dim fltextWS2 As Single
        Dim fltextHA2 As Single
        Dim fltextWS As Single
        Dim fltextWS3 As Single
        Dim fltRateW As Single
        Dim fltRateH As Single
        Dim intR0, intG0, intB0 As Integer
        Dim intPick(2) As Integer
        Dim intLoop As Integer
        Dim selectionBrush As SolidBrush
        Dim strPDF As Single
        Dim fltSerihu As Single

        ' "1" shifts every column, the title and the credit 15 units right; any other text leaves
        ' them unshifted.
        If Form2.TextBox_PDF.Text = "1" Then
            strPDF = 15
        Else
            strPDF = 0
        End If

        ' Column lefts are 57, 304 and 551, each 247 apart; each frame is drawn 10 left of its
        ' column and each picture 4 left of it.
        fltSerihu = 57 + strPDF
        fltextWS2 = 304 + strPDF
        fltextWS1 = 551 + strPDF
        ' Row tops are 15, 250, 480 and 710. Each frame starts 20 below its row top and each
        ' picture 26 below, so a picture sits 6 units in from its frame's top-left corner.
        fltextHA = 15
        fltextHA2 = 250
        fltextWS = 480
        fltextWS3 = 710

        ' Pictures print at 2.07 times their on-screen box size. Example: a box 96 wide would
        ' print 198.72 wide, inside the 200 left after the 6-unit inset in a 206 frame.
        fltRateW = 2.07
        fltRateH = 2.07

        fltWS = PictureBox1.Width * fltRateW
        fltHA = PictureBox1.Height * fltRateH

        ' Splits strRGB(0) at its two commas. IndexOf is 0-based and Mid is 1-based, hence the +2.
        ' Example: "0,128,255" has commas at 1 and 5 and length 9, so R = Mid(s,1,1) = "0", G =
        ' Mid(s,3,3) = "128" and B = Mid(s,7,3) = "255". The text converts to Integer on
        ' assignment; an entry without two commas, or with a part that is not a number, throws.
        intPick(1) = strRGB(0).IndexOf(",")
        intPick(2) = strRGB(0).LastIndexOf(",")
        intLoop = strRGB(0).Length
        intR0 = Mid(strRGB(0), 1, intPick(1))
        intG0 = Mid(strRGB(0), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(0), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        ' Covers the sheet with the page colour first, since everything drawn later paints over
        ' it.
        e.Graphics.FillRectangle(selectionBrush, 0, 0, 1500, 2150)
        selectionBrush.Dispose()
        Dim imgText0 As Image
        ' Image.FromFile keeps the title file open until the image is disposed, which happens only
        ' after all the cells are drawn.
        imgText0 = Image.FromFile("c:\weldatec-mimenix\cbpic\b11\TextTitle.png")
        ' The title goes at x 47 (62 when shifted) and y 945, scaled to 720 by 140, just below the
        ' last row of frames, which ends at 936.
        e.Graphics.DrawImage(imgText0, fltSerihu - 10, fltextHA + 930, 720, 140)


        ' Cell 1, column 1, row 1: frame at (47, 35) and picture at (53, 41) before any PDF shift.
        intPick(1) = strRGB(1).IndexOf(",")
        intPick(2) = strRGB(1).LastIndexOf(",")
        intLoop = strRGB(1).Length
        intR0 = Mid(strRGB(1), 1, intPick(1))
        intG0 = Mid(strRGB(1), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(1), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltSerihu - 10, fltextHA + 20, intHA, intWS)
        selectionBrush.Dispose()
        img1 = PictureBox1.Image

        ' An empty cell is filled white over exactly its frame rectangle, so it prints with no
        ' frame colour showing.
        If Not img1 Is Nothing Then
            e.Graphics.DrawImage(img1, fltSerihu - 4, fltextHA + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltSerihu - 10, fltextHA + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 2, column 2, row 1: frame at (294, 35) and picture at (300, 41).
        intPick(1) = strRGB(2).IndexOf(",")
        intPick(2) = strRGB(2).LastIndexOf(",")
        intLoop = strRGB(2).Length
        intR0 = Mid(strRGB(2), 1, intPick(1))
        intG0 = Mid(strRGB(2), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(2), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS2 - 10, fltextHA + 20, intHA, intWS)
        selectionBrush.Dispose()
        img2 = PictureBox2.Image
        If Not img2 Is Nothing Then
            e.Graphics.DrawImage(img2, fltextWS2 - 4, fltextHA + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS2 - 10, fltextHA + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 3, column 3, row 1: frame at (541, 35) and picture at (547, 41).
        intPick(1) = strRGB(3).IndexOf(",")
        intPick(2) = strRGB(3).LastIndexOf(",")
        intLoop = strRGB(3).Length
        intR0 = Mid(strRGB(3), 1, intPick(1))
        intG0 = Mid(strRGB(3), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(3), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS1 - 10, fltextHA + 20, intHA, intWS)
        selectionBrush.Dispose()
        img3 = PictureBox3.Image
        If Not img3 Is Nothing Then
            e.Graphics.DrawImage(img3, fltextWS1 - 4, fltextHA + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS1 - 10, fltextHA + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 4 starts the second row, which uses fltextHA2: frame at (47, 270) and picture at
        ' (53, 276).
        intPick(1) = strRGB(4).IndexOf(",")
        intPick(2) = strRGB(4).LastIndexOf(",")
        intLoop = strRGB(4).Length
        intR0 = Mid(strRGB(4), 1, intPick(1))
        intG0 = Mid(strRGB(4), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(4), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltSerihu - 10, fltextHA2 + 20, intHA, intWS)
        selectionBrush.Dispose()
        img4 = PictureBox4.Image
        If Not img4 Is Nothing Then
            e.Graphics.DrawImage(img4, fltSerihu - 4, fltextHA2 + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltSerihu - 10, fltextHA2 + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If

        ' Cell 5, column 2, row 2: frame at (294, 270) and picture at (300, 276).
        intPick(1) = strRGB(5).IndexOf(",")
        intPick(2) = strRGB(5).LastIndexOf(",")
        intLoop = strRGB(5).Length
        intR0 = Mid(strRGB(5), 1, intPick(1))
        intG0 = Mid(strRGB(5), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(5), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS2 - 10, fltextHA2 + 20, intHA, intWS)
        selectionBrush.Dispose()
        img5 = PictureBox5.Image
        If Not img5 Is Nothing Then
            e.Graphics.DrawImage(img5, fltextWS2 - 4, fltextHA2 + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS2 - 10, fltextHA2 + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 6, column 3, row 2: frame at (541, 270) and picture at (547, 276).
        intPick(1) = strRGB(6).IndexOf(",")
        intPick(2) = strRGB(6).LastIndexOf(",")
        intLoop = strRGB(6).Length
        intR0 = Mid(strRGB(6), 1, intPick(1))
        intG0 = Mid(strRGB(6), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(6), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS1 - 10, fltextHA2 + 20, intHA, intWS)
        selectionBrush.Dispose()
        img6 = PictureBox6.Image
        If Not img6 Is Nothing Then
            e.Graphics.DrawImage(img6, fltextWS1 - 4, fltextHA2 + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS1 - 10, fltextHA2 + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 7 starts the third row, whose top is held in fltextWS: frame at (47, 500) and
        ' picture at (53, 506).
        intPick(1) = strRGB(7).IndexOf(",")
        intPick(2) = strRGB(7).LastIndexOf(",")
        intLoop = strRGB(7).Length
        intR0 = Mid(strRGB(7), 1, intPick(1))
        intG0 = Mid(strRGB(7), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(7), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltSerihu - 10, fltextWS + 20, intHA, intWS)
        selectionBrush.Dispose()
        img7 = PictureBox7.Image
        If Not img7 Is Nothing Then
            e.Graphics.DrawImage(img7, fltSerihu - 4, fltextWS + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltSerihu - 10, fltextWS + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 8, column 2, row 3: frame at (294, 500) and picture at (300, 506).
        intPick(1) = strRGB(8).IndexOf(",")
        intPick(2) = strRGB(8).LastIndexOf(",")
        intLoop = strRGB(8).Length
        intR0 = Mid(strRGB(8), 1, intPick(1))
        intG0 = Mid(strRGB(8), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(8), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS2 - 10, fltextWS + 20, intHA, intWS)
        selectionBrush.Dispose()
        img8 = PictureBox8.Image
        If Not img8 Is Nothing Then
            e.Graphics.DrawImage(img8, fltextWS2 - 4, fltextWS + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS2 - 10, fltextWS + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 9, column 3, row 3: frame at (541, 500) and picture at (547, 506).
        intPick(1) = strRGB(9).IndexOf(",")
        intPick(2) = strRGB(9).LastIndexOf(",")
        intLoop = strRGB(9).Length
        intR0 = Mid(strRGB(9), 1, intPick(1))
        intG0 = Mid(strRGB(9), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(9), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS1 - 10, fltextWS + 20, intHA, intWS)
        selectionBrush.Dispose()
        img9 = PictureBox9.Image
        If Not img9 Is Nothing Then
            e.Graphics.DrawImage(img9, fltextWS1 - 4, fltextWS + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS1 - 10, fltextWS + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 10 starts the fourth row, whose top is held in fltextWS3: frame at (47, 730) and
        ' picture at (53, 736).
        intPick(1) = strRGB(10).IndexOf(",")
        intPick(2) = strRGB(10).LastIndexOf(",")
        intLoop = strRGB(10).Length
        intR0 = Mid(strRGB(10), 1, intPick(1))
        intG0 = Mid(strRGB(10), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(10), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltSerihu - 10, fltextWS3 + 20, intHA, intWS)
        selectionBrush.Dispose()
        img10 = PictureBox10.Image
        If Not img10 Is Nothing Then
            e.Graphics.DrawImage(img10, fltSerihu - 4, fltextWS3 + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltSerihu - 10, fltextWS3 + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 11, column 2, row 4: frame at (294, 730) and picture at (300, 736).
        intPick(1) = strRGB(11).IndexOf(",")
        intPick(2) = strRGB(11).LastIndexOf(",")
        intLoop = strRGB(11).Length
        intR0 = Mid(strRGB(11), 1, intPick(1))
        intG0 = Mid(strRGB(11), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(11), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS2 - 10, fltextWS3 + 20, intHA, intWS)
        selectionBrush.Dispose()
        img11 = PictureBox11.Image
        If Not img11 Is Nothing Then
            e.Graphics.DrawImage(img11, fltextWS2 - 4, fltextWS3 + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS2 - 10, fltextWS3 + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If
        ' Cell 12, column 3, row 4: frame at (541, 730) and picture at (547, 736); its frame ends
        ' at 936, just above the title.
        intPick(1) = strRGB(12).IndexOf(",")
        intPick(2) = strRGB(12).LastIndexOf(",")
        intLoop = strRGB(12).Length
        intR0 = Mid(strRGB(12), 1, intPick(1))
        intG0 = Mid(strRGB(12), intPick(1) + 2, intPick(2) - intPick(1) - 1)
        intB0 = Mid(strRGB(12), intPick(2) + 2, intLoop - intPick(2) - 1)
        selectionBrush = New SolidBrush(Color.FromArgb(intR0, intG0, intB0))
        e.Graphics.FillRectangle(selectionBrush, fltextWS1 - 10, fltextWS3 + 20, intHA, intWS)
        selectionBrush.Dispose()
        img12 = PictureBox12.Image
        If Not img12 Is Nothing Then
            e.Graphics.DrawImage(img12, fltextWS1 - 4, fltextWS3 + 26, fltWS, fltHA)
        Else
            Dim selectionBrush0 As New SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(selectionBrush0, fltextWS1 - 10, fltextWS3 + 20, intHA, intWS)
            selectionBrush0.Dispose()
        End If


        ' Releases the title file that was opened before the cells were drawn.
        imgText0.Dispose()

        ' The credit text and font come from Form2. It is drawn in black at (400, 1100), or at x
        ' 415 when shifted, below the title, which ends at 1085.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 400 + strPDF, 1100)

        e.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Shows FormBc02, the form whose RichTextBox1 Start captures into the title files.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.Show()
    End Sub


    ''' <summary>
    ''' Places a picture in cell 1. For a move (intMove 1) it takes the dragged bitmap and, through
    ''' CheckPic, the name of the cell it came from. For a catalogue drop (intMove 0, intDrag 1) it
    ''' loads pic.png and takes the clipboard text as the name, while a catalogue drop with intDrag
    ''' 0 exits at once. Every other path, errors included, ends at L0, which sets Zoom and deletes
    ''' this cell's temporary copy.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        ' Any runtime error jumps straight to the cleanup at L0 and skips the rest of the
        ' placement, so the cell keeps whatever state it had reached at that step.
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox1
            If intMove = 1 Then
                ' The source's QueryContinueDrag has already cleared its image when the drop
                ' arrives here, so CheckPic can find the source by its name with no picture. On a
                ' drop back onto cell 1 itself, the cell gets the bitmap back, CheckPic finds
                ' nothing, slot 0 stays "" and the name is kept.
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                ' Only a real hand-off overwrites this cell's name. If cell 1 held another
                ' picture, SChangeImage has disposed it, and its name is replaced here.
                If Not ImageFileName(0) = "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Image.FromFile keeps pic.png open, so the picture is saved to
                        ' Image01.png, the locked image is disposed and a copy that holds no file
                        ' open is loaded through CreateImage. That frees pic.png for the next
                        ' download and lets L0 delete Image01.png.
                        SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        ' Disarms the catalogue drop, so a second drop without a fresh DragEnter
                        ' exits without change.
                        intDrag = 0
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")
                        ' The clipboard still holds the name used for the download, unless it
                        ' changed in between, and it becomes the cell's catalogue name.
                        ImageFileName(1) = My.Computer.Clipboard.GetText
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End With
' Reached after a normal placement and after any error; only the early Exit Sub skips it.
L0:

1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        ' Windows file names ignore case, so this is the Image01.png saved above. The cell shows a
        ' separate copy made by CreateImage, so deleting the file leaves the picture in place.
        strPath00 = strPath0 & "image01.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Runs for every drag that enters cell 1, so each one downloads the clipboard's catalogue file
    ''' again, even during a move between cells. With intMove 0 the drop is offered as Copy; with
    ''' intMove 1 it is offered as Move only when the data holds a bitmap, which the cell drags
    ''' supply, and refused otherwise.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised on the source cell while its drag runs. When the button is released the action is
    ''' Drop wherever the pointer is, and for a move the source image is cleared without being
    ''' disposed, because that same bitmap is the drag data the target takes. If it is released
    ''' outside every cell, the picture leaves the board and CheckPic in MouseMove then moves its
    ''' name into slot 0.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        ' Writes each reported drag action to the console.
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only a cell with a picture can start a move; pressing an empty cell leaves intMove as it
    ''' was.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If Not PictureBox1.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The first move after a press starts the drag. DoDragDrop returns only when the drag ends, so
    ''' CheckPic and the resets after it run once the drop has been handled. Every other move just
    ''' clears the press state, which keeps intMove at 1 only from a press until the next mouse move
    ''' over a cell.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox1.DoDragDrop(Me.PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub


    ''' <summary>
    ''' The same placement as cell 1, for PictureBox2, keeping the name in ImageFileName(2) and
    ''' using Image02.png as the temporary copy.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        ' Errors jump to L0, the only place this cell sets Zoom, so the early Exit Sub leaves the
        ' size mode unchanged.
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox2

            If intMove = 1 Then
                SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' pic.png is loaded, re-saved as Image02.png and reloaded through
                        ' CreateImage, so that neither file stays open behind the picture.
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
            End If
        End With
' Reached after a normal placement or an error, but not after the early Exit Sub.
L0:

1000:

        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom

        ' Names the Image02.png saved above; the name differs only in case, which Windows ignores.
        strPath00 = strPath0 & "image02.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Every drag over cell 2 downloads the clipboard file again; a move is offered as Move only
    ''' when a bitmap is present.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox2.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' When a move is released, cell 2's picture is cleared without disposing it, because the
    ''' target keeps that same bitmap.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox2.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks a press on a filled cell 2 as the start of a possible move.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        If Not PictureBox2.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the move on the first mouse move after a press, then lets CheckPic pass on the name
    ''' of a source that was dropped outside the cells.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox2.DoDragDrop(Me.PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub


    ''' <summary>
    ''' The same placement as cell 1 for PictureBox3, using ImageFileName(3) and Image03.png.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox3
            ' Zoom is set before the placement as well as at L0, so it also holds when the early
            ' Exit Sub is taken.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox3, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' The picture from pic.png goes through Image03.png and CreateImage, so no
                        ' file stays open behind the cell.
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
            End If
        End With
L0:

1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes the Image03.png written above; the copy in the cell does not depend on it.
        strPath00 = strPath0 & "image03.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub


    ''' <summary>
    ''' Each drag over cell 3 triggers a fresh download of the clipboard file before the drop effect
    ''' is chosen.
    ''' </summary>
    Private Sub PictureBox3_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox3.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties cell 3 on release during a move; its bitmap object lives on in the target cell.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox3.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only a filled cell 3 can start a move.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        If Not PictureBox3.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The first motion after a press starts the drag; DoDragDrop blocks until the drop is handled,
    ''' and then CheckPic runs.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox3.DoDragDrop(Me.PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 4's placement, with ImageFileName(4) and Image04.png; it works like cell 1.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox4
            ' Setting Zoom here as well covers the early Exit Sub, which skips L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Load, re-save as Image04.png, dispose and reload through CreateImage, so
                        ' that pic.png and Image04.png are both released.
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
            End If
        End With
L0:

1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        ' Image04.png is deleted once the picture has been copied into the cell.
        strPath00 = strPath0 & "image04.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Downloads the clipboard file on every entry into cell 4 and picks Copy for a catalogue drag
    ''' or Move for a bitmap drag.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox4.DragEnter
        GetimgFileName()

        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' On release during a move, cell 4 gives up its picture without disposing it.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox4.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' A press on a filled cell 4 sets the move flag that its drop handlers read.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        If Not PictureBox4.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts cell 4's drag on the first mouse move after a press and clears the press state
    ''' afterwards.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox4.DoDragDrop(Me.PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 5's placement, storing the name in ImageFileName(5) and using Image05.png; otherwise it
    ''' is the same as cell 1.
    ''' </summary>
    Private Sub PictureBox5_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox5.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox5
            ' Zoom is applied before placement and again at L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox5, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(5) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Image05.png is saved from pic.png and reloaded through CreateImage, so
                        ' that the cell does not depend on either file.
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
            End If
        End With
L0:

1000:

        PictureBox5.SizeMode = PictureBoxSizeMode.Zoom
        ' Removes Image05.png after a placement or an error.
        strPath00 = strPath0 & "image05.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Each drag into cell 5 repeats the catalogue download and then chooses Copy, Move or None.
    ''' </summary>
    Private Sub PictureBox5_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox5.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cell 5 drops its picture reference when a move is released; the target cell keeps the
    ''' bitmap.
    ''' </summary>
    Private Sub PictureBox5_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox5.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cell 5 can start a move only while it shows a picture.
    ''' </summary>
    Private Sub PictureBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown
        If Not PictureBox5.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The drag for cell 5 begins on the first motion after a press; CheckPic then hands on the
    ''' name of any source left empty.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox5.DoDragDrop(Me.PictureBox5.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 6's placement with ImageFileName(6) and Image06.png, following cell 1's steps.
    ''' </summary>
    Private Sub PictureBox6_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox6.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox6
            ' Zoom is set before placement so that it holds even when the early exit skips L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox6, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(6) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Goes through Image06.png and CreateImage, so that pic.png is free again
                        ' for the next download.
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
            End If
        End With
L0:

1000:
        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom
        ' Image06.png is no longer needed once CreateImage has copied it.
        strPath00 = strPath0 & "image06.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Every entry into cell 6 downloads the clipboard file before the effect is chosen.
    ''' </summary>
    Private Sub PictureBox6_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox6.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' A released move clears cell 6's picture without disposing it.
    ''' </summary>
    Private Sub PictureBox6_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox6.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox6.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' A press on a filled cell 6 arms a move.
    ''' </summary>
    Private Sub PictureBox6_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseDown
        If Not PictureBox6.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts cell 6's drag on the first move after a press, runs CheckPic once the drag ends, and
    ''' resets MouseIsDown and intMove.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox6.DoDragDrop(Me.PictureBox6.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
    End Sub

    ''' <summary>
    ''' Cell 7's placement with ImageFileName(7) and Image07.png, in the same order as cell 1.
    ''' </summary>
    Private Sub PictureBox7_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox7.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox7
            ' Zoom is set up front as well as at L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox7, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(7) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Reloading through Image07.png and CreateImage leaves the cell holding a
                        ' picture that keeps no file open.
                        SChangeImage(PictureBox7, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox7.Image.Save(strPath0 & "Image07.png")
                        PictureBox7.Image.Dispose()
                        PictureBox7.Image = Nothing
                        PictureBox7.Image = CreateImage(strPath0 & "Image07.png")
                        ImageFileName(7) = My.Computer.Clipboard.GetText
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End With
L0:

1000:
        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes Image07.png after the cell holds its own copy.
        strPath00 = strPath0 & "image07.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Entering cell 7 downloads the clipboard file again; a bitmap move is offered as Move.
    ''' </summary>
    Private Sub PictureBox7_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox7.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' When a move from cell 7 is released, the cell is emptied; the bitmap now belongs to the
    ''' target.
    ''' </summary>
    Private Sub PictureBox7_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox7.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' A press arms a move only when cell 7 has a picture.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        If Not PictureBox7.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Cell 7's first motion after a press starts the drag, and CheckPic runs after it returns.
    ''' </summary>
    Private Sub PictureBox7_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox7.DoDragDrop(Me.PictureBox7.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 8's placement, using ImageFileName(8) and Image08.png, matching cell 1.
    ''' </summary>
    Private Sub PictureBox8_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox8.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox8
            ' Zoom is applied before placement and again at L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox8, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(8) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Converts pic.png into a copy with no file held open, by way of
                        ' Image08.png and CreateImage.
                        SChangeImage(PictureBox8, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox8.Image.Save(strPath0 & "Image08.png")
                        PictureBox8.Image.Dispose()
                        PictureBox8.Image = Nothing
                        PictureBox8.Image = CreateImage(strPath0 & "Image08.png")
                        ImageFileName(8) = My.Computer.Clipboard.GetText
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End With
L0:

1000:
        PictureBox8.SizeMode = PictureBoxSizeMode.Zoom
        ' Image08.png is removed once its contents are in the cell.
        strPath00 = strPath0 & "image08.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' A drag into cell 8 first downloads the clipboard file, then the effect is chosen from
    ''' intMove and the data formats.
    ''' </summary>
    Private Sub PictureBox8_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox8.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releasing a move clears cell 8's reference; disposing it here would break the target's copy
    ''' of the same bitmap.
    ''' </summary>
    Private Sub PictureBox8_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox8.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox8.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arms a move from cell 8 if it shows a picture.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown
        If Not PictureBox8.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts cell 8's drag on the first motion after a press and clears the press flags when it
    ''' ends.
    ''' </summary>
    Private Sub PictureBox8_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox8.DoDragDrop(Me.PictureBox8.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub


    ''' <summary>
    ''' Cell 9's placement, with ImageFileName(9) and Image09.png, done the same way as in cell 1.
    ''' </summary>
    Private Sub PictureBox9_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox9.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox9
            ' Setting Zoom here covers the early Exit Sub, which skips L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox9, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(9) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Image09.png lets pic.png be released and is then reloaded through
                        ' CreateImage as a copy that holds no file open.
                        SChangeImage(PictureBox9, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox9.Image.Save(strPath0 & "Image09.png")
                        PictureBox9.Image.Dispose()
                        PictureBox9.Image = Nothing
                        PictureBox9.Image = CreateImage(strPath0 & "Image09.png")
                        ImageFileName(9) = My.Computer.Clipboard.GetText
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End With
L0:

1000:
        PictureBox9.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes Image09.png when the drop finishes.
        strPath00 = strPath0 & "image09.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Cell 9 repeats the download on every drag entry before choosing Copy, Move or None.
    ''' </summary>
    Private Sub PictureBox9_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox9.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cell 9 gives up its picture when a move is released over any target.
    ''' </summary>
    Private Sub PictureBox9_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox9.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox9.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' A press on a filled cell 9 sets up a move.
    ''' </summary>
    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown
        If Not PictureBox9.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    ''' <summary>
    ''' The first mouse move after a press on cell 9 starts the drag; CheckPic runs once the drop
    ''' completes.
    ''' </summary>
    Private Sub PictureBox9_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox9.DoDragDrop(Me.PictureBox9.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 10's placement with ImageFileName(10) and Image10.png, following cell 1's steps.
    ''' </summary>
    Private Sub PictureBox10_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox10.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox10
            ' Zoom is set up front so that the early Exit Sub also leaves cell 10 zoomed.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox10, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(10) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' pic.png is turned into a copy with no file held open, by way of
                        ' Image10.png and CreateImage.
                        SChangeImage(PictureBox10, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox10.Image.Save(strPath0 & "Image10.png")
                        PictureBox10.Image.Dispose()
                        PictureBox10.Image = Nothing
                        PictureBox10.Image = CreateImage(strPath0 & "Image10.png")
                        ImageFileName(10) = My.Computer.Clipboard.GetText
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End With
L0:

1000:
        PictureBox10.SizeMode = PictureBoxSizeMode.Zoom
        ' Image10.png is deleted after the cell has its copy.
        strPath00 = strPath0 & "image10.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Entering cell 10 downloads the clipboard file again and then sets the drop effect.
    ''' </summary>
    Private Sub PictureBox10_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox10.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' On release during a move, cell 10 is cleared without disposing the bitmap the target now
    ''' shows.
    ''' </summary>
    Private Sub PictureBox10_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox10.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox10.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only a filled cell 10 arms a move.
    ''' </summary>
    Private Sub PictureBox10_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseDown
        If Not PictureBox10.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Cell 10's drag starts on the first motion after a press and is followed by CheckPic.
    ''' </summary>
    Private Sub PictureBox10_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox10.DoDragDrop(Me.PictureBox10.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Cell 11's placement with ImageFileName(11) and Image11.png, as in cell 1.
    ''' </summary>
    Private Sub PictureBox11_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox11.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox11
            ' Zoom is applied both before placement and at L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox11, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(11) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Re-saving to Image11.png and reloading through CreateImage releases
                        ' pic.png for the next catalogue download.
                        SChangeImage(PictureBox11, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox11.Image.Save(strPath0 & "Image11.png")
                        PictureBox11.Image.Dispose()
                        PictureBox11.Image = Nothing
                        PictureBox11.Image = CreateImage(strPath0 & "Image11.png")
                        ImageFileName(11) = My.Computer.Clipboard.GetText
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End With
L0:

1000:

        PictureBox11.SizeMode = PictureBoxSizeMode.Zoom
        ' Deletes Image11.png once the drop is done.
        strPath00 = strPath0 & "image11.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Every entry into cell 11 repeats the download of the clipboard file.
    ''' </summary>
    Private Sub PictureBox11_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox11.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cell 11 releases its picture reference when a move is released, leaving the bitmap to the
    ''' target.
    ''' </summary>
    Private Sub PictureBox11_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox11.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox11.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' A press on a filled cell 11 marks a move.
    ''' </summary>
    Private Sub PictureBox11_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox11.MouseDown
        If Not PictureBox11.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts cell 11's drag on the first move after a press, then runs CheckPic and clears the
    ''' press flags.
    ''' </summary>
    Private Sub PictureBox11_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox11.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox11.DoDragDrop(Me.PictureBox11.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Cell 12's placement with ImageFileName(12) and Image12.png, following cell 1.
    ''' </summary>
    Private Sub PictureBox12_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox12.DragDrop
        On Error GoTo L0
        Dim sFiles() As String
        sFiles = e.Data.GetData(DataFormats.FileDrop, False)
        With PictureBox12
            ' Zoom is set before placement as well as at L0.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox12, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If Not ImageFileName(0) = "" Then
                    ImageFileName(12) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Goes through Image12.png and CreateImage, so that the picture holds
                        ' neither file open.
                        SChangeImage(PictureBox12, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox12.Image.Save(strPath0 & "Image12.png")
                        PictureBox12.Image.Dispose()
                        PictureBox12.Image = Nothing
                        PictureBox12.Image = CreateImage(strPath0 & "Image12.png")
                        ImageFileName(12) = My.Computer.Clipboard.GetText
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End With
L0:

1000:
        PictureBox12.SizeMode = PictureBoxSizeMode.Zoom
        ' Removes Image12.png after the picture has been copied into cell 12.
        strPath00 = strPath0 & "image12.png"

        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' A drag into cell 12 downloads the clipboard file, then chooses Copy for a catalogue drag or
    ''' Move for a bitmap.
    ''' </summary>
    Private Sub PictureBox12_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox12.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then
                    e.Effect = DragDropEffects.None
                End If
            End If
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' A released move empties cell 12 without disposing the bitmap the target took.
    ''' </summary>
    Private Sub PictureBox12_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox12.QueryContinueDrag
        Console.WriteLine(e.Action.ToString)
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox12.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cell 12 arms a move only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox12_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox12.MouseDown
        If Not PictureBox12.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' The first motion after a press on cell 12 starts the drag; CheckPic and the resets run once
    ''' DoDragDrop returns.
    ''' </summary>
    Private Sub PictureBox12_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox12.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If
        If MouseIsDown = True Then
            Call Me.PictureBox12.DoDragDrop(Me.PictureBox12.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Lets the user pick cell 1's frame colour. OK shows it on the swatch and stores it in
    ''' strRGB(1) as decimal "R,G,B" text for PrintPage to parse; Cancel changes neither. Example:
    ''' pure red is stored as "255,0,0".
    ''' </summary>
    Private Sub PictureBox101_Click(sender As Object, e As EventArgs) Handles PictureBox101.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox101.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox101.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                ' CStr of a Byte gives plain digits without padding, so each part has one to three
                ' characters and exactly two commas separate them, the form PrintPage splits.
                strRGB(1) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 2's frame colour, stored in strRGB(2) and printed around the frame at (294, 35).
    ''' </summary>
    Private Sub PictureBox102_Click(sender As Object, e As EventArgs) Handles PictureBox102.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox102.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox102.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(2) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 3's frame colour, stored in strRGB(3) and printed around the frame at (541, 35).
    ''' </summary>
    Private Sub PictureBox103_Click(sender As Object, e As EventArgs) Handles PictureBox103.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox103.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox103.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(3) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 4's frame colour, stored in strRGB(4) for the frame at (47, 270).
    ''' </summary>
    Private Sub PictureBox104_Click(sender As Object, e As EventArgs) Handles PictureBox104.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox104.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox104.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(4) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 5's frame colour, stored in strRGB(5) for the frame at (294, 270).
    ''' </summary>
    Private Sub PictureBox105_Click(sender As Object, e As EventArgs) Handles PictureBox105.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox105.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox105.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(5) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub


    ''' <summary>
    ''' Cell 6's frame colour, stored in strRGB(6) for the frame at (541, 270).
    ''' </summary>
    Private Sub PictureBox106_Click(sender As Object, e As EventArgs) Handles PictureBox106.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox106.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox106.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(6) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 7's frame colour, stored in strRGB(7) for the frame at (47, 500).
    ''' </summary>
    Private Sub PictureBox107_Click(sender As Object, e As EventArgs) Handles PictureBox107.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox107.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox107.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(7) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 8's frame colour, stored in strRGB(8) for the frame at (294, 500).
    ''' </summary>
    Private Sub PictureBox108_Click(sender As Object, e As EventArgs) Handles PictureBox108.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox108.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox108.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(8) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 9's frame colour, stored in strRGB(9) for the frame at (541, 500).
    ''' </summary>
    Private Sub PictureBox109_Click(sender As Object, e As EventArgs) Handles PictureBox109.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox109.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox109.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(9) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 10's frame colour, stored in strRGB(10) for the frame at (47, 730).
    ''' </summary>
    Private Sub PictureBox110_Click(sender As Object, e As EventArgs) Handles PictureBox110.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox110.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox110.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(10) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 11's frame colour, stored in strRGB(11) for the frame at (294, 730).
    ''' </summary>
    Private Sub PictureBox111_Click(sender As Object, e As EventArgs) Handles PictureBox111.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox111.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox111.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(11) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Cell 12's frame colour, stored in strRGB(12) for the frame at (541, 730); an empty cell
    ''' still prints white whatever colour is chosen.
    ''' </summary>
    Private Sub PictureBox112_Click(sender As Object, e As EventArgs) Handles PictureBox112.Click
        Dim dlgRet As DialogResult = ColorDialog1.ShowDialog
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox112.BackColor = ColorDialog1.Color
        End If
        If dlgRet = System.Windows.Forms.DialogResult.OK Then
            PictureBox112.BackColor = ColorDialog1.Color
            With ColorDialog1
                Dim intRed, intGreen, intBlue As Byte
                intRed = .Color.R
                intGreen = .Color.G
                intBlue = .Color.B
                strRGB(12) = CStr(intRed) & "," & CStr(intGreen) & "," & CStr(intBlue)
            End With
        End If
    End Sub

End Class
