Imports System.Collections.Generic
Imports System.Text

''' <summary>The board editor, Form2, with its layout forms (jobs 12 to 19).</summary>
<TestFixture>
Public Class BoardTests
    <TearDown>
    Public Sub Close()
        CloseBoard()
    End Sub

    Private Shared Function Colour(box As PictureBox) As Integer
        Return CType(box.Image, Bitmap).GetPixel(60, 20).ToArgb()
    End Function

    ' Job 12: the board catalogue opens on page 1 and each button shows its page.
    <Test>
    Public Sub IllustButtonsShowBoardCataloguePages()
        OpenBoard("B03")
        Dim editor = Forms.Form2
        Assert.AreEqual("https://illustrations.example/img_dl/illustb01.htm", editor.WebView24.CoreWebView2.Source)
        For i As Integer = 1 To 13
            Click(editor.Controls.Find("Illust_Button" & i, True)(0))
            Assert.AreEqual("https://illust-download.example/img_dl/illustb" & i.ToString("00") & ".htm", editor.WebView24.CoreWebView2.Source)
        Next
    End Sub

    ' Job 13: every layout with slots takes a catalogue picture in its own drop code, keeps its
    ' name, and its own PrintPage draws it.
    <TestCase("B01")> <TestCase("B02")> <TestCase("B03")> <TestCase("B04")> <TestCase("B05")>
    <TestCase("B06")> <TestCase("B07")> <TestCase("B08")> <TestCase("B10")> <TestCase("B11")>
    <TestCase("P01")> <TestCase("P03")> <TestCase("P04")> <TestCase("P05")> <TestCase("P06")>
    <TestCase("P07")> <TestCase("P10")> <TestCase("P11")> <TestCase("P12")> <TestCase("P13")>
    <TestCase("P14")>
    Public Sub CataloguePictureDropsAndPrints(code As String)
        Dim board = OpenBoard(code)
        Assert.AreEqual(0, Count(PrintedPage(board), Blue))
        DropFromCatalogue(Slot(board, 1), "c00003.png", Staged)
        Assert.AreEqual(Blue.ToArgb(), Colour(Slot(board, 1)))
        Assert.AreEqual("c00003.png", board.ImageFileName(1))
        Assert.Greater(Count(PrintedPage(board), Blue), 500)
    End Sub

    ' Job 13: moves keep the name with the picture; dragged off the board it is gone.
    <Test>
    Public Sub PictureMovesOnTheBoardAndLeavesWhenDraggedOff()
        OpenBoard("B05")
        Dim board = Forms.FormB05
        DropFromCatalogue(board.PictureBox1, "c00001.png", Staged)
        DragPicture(board.PictureBox1, board.PictureBox12)
        Assert.IsNull(board.PictureBox1.Image)
        Assert.AreEqual(Red.ToArgb(), Colour(board.PictureBox12))
        Assert.AreEqual({"", "c00001.png"}, {board.ImageFileName(1), board.ImageFileName(12)})
        DragPicture(board.PictureBox12, Nothing)
        Assert.IsNull(board.PictureBox12.Image)
        Assert.AreEqual("", board.ImageFileName(12))
    End Sub

    ' Job 13, B10: a picture dropped into a cell leaves the cell at its size.
    <Test>
    Public Sub DroppedPictureLeavesTheCellAtItsSize()
        OpenBoard("B10")
        Dim board = Forms.FormB10
        Dim size As Size = board.PictureBox3.Size
        DropFromCatalogue(board.PictureBox3, "c00001.png", Staged)
        Pump()
        Assert.AreEqual(size, board.PictureBox3.Size)
    End Sub

    ' Job 13, P01: the photo dragged and dropped back onto its own slot keeps its name.
    <Test>
    Public Sub PhotoDroppedBackOntoItsSlotKeepsItsName()
        OpenBoard("P01")
        Dim board = Forms.FormP01
        DropFromCatalogue(board.PictureBox1, "c00001.png", Staged)
        DragPicture(board.PictureBox1, board.PictureBox1)
        Assert.AreEqual(Red.ToArgb(), Colour(board.PictureBox1))
        Assert.AreEqual("c00001.png", board.ImageFileName(1))
    End Sub

    ' Job 14: a frame box takes the chosen colour, kept as "R,G,B" and printed behind the
    ' picture; one, two and three digit parts all come through PrintPage's parsing.
    <Test>
    Public Sub FrameColourIsChosenAndPrinted()
        OpenBoard("B01")
        Dim board = Forms.FormB01
        Dim chosen As Color = Color.FromArgb(5, 128, 255)
        DropFromCatalogue(board.PictureBox1, "c00002.png", Staged)
        Expect(ColorChoice(chosen))
        Click(board.PictureBox11)
        AssertAnswered()
        Assert.AreEqual("5,128,255", board.strRGB(1))
        Assert.AreEqual(chosen.ToArgb(), board.PictureBox11.BackColor.ToArgb())
        Assert.Greater(Count(PrintedPage(board), chosen), 100)
        ' Cancel leaves the colour as it was.
        Expect(Cancel())
        Click(board.PictureBox11)
        Assert.AreEqual("5,128,255", board.strRGB(1))
    End Sub

    ' Job 14: around a picture, a frame whose colour was never chosen prints in the grey that the
    ' screen shows.
    <Test>
    Public Sub UnchosenFramePrintsInTheGreyShown()
        OpenBoard("B01")
        Dim board = Forms.FormB01
        DropFromCatalogue(board.PictureBox1, "c00002.png", Staged)
        Assert.Greater(Count(PrintedPage(board), board.PictureBox11.BackColor), 100)
    End Sub

    ' Job 15 and the one data folder: the title written in the layout's title editor (FormBc01
    ' for B01 to B04 and B10, FormBc02 for the rest) is what Save copies and PrintPage draws.
    <TestCase("B01")> <TestCase("B04")> <TestCase("B05")> <TestCase("B08")> <TestCase("B10")>
    <TestCase("P05")> <TestCase("P06")> <TestCase("P08")>
    Public Sub TitleIsSavedAndPrinted(code As String)
        Dim board = OpenBoard(code)
        Dim page As New Rectangle(0, 0, 850, 1170)
        Dim before As Integer = Ink(PrintedPage(board), page)
        ' The editor is closed unsaved once, then opened again for the title.
        Click(Slot(board, 0))
        TitleText()
        Click(Slot(board, 0))
        WriteTitle("えんそく")
        Assert.IsNotNull(Slot(board, 0).BackgroundImage)
        Assert.Greater(Ink(PrintedPage(board), page), before + 10)
        Expect(FileName("title"))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form2.Save_Button)
        AssertAnswered()
        Dim folder As String = "C:\weldatec-mimenix\cbpic\" & code & "\"
        Assert.AreEqual(File.ReadAllBytes(Disk(folder & "TextTitle.png")), File.ReadAllBytes(Disk(folder & "title\TextTitle.png")))
        Assert.AreEqual(File.ReadAllBytes(Disk(folder & "TextTitle.rtf")), File.ReadAllBytes(Disk(folder & "title\TextTitle.rtf")))
        ' The P layouts give the editor their own title size, which Start's blank title has too.
        If code.StartsWith("P") Then
            Using written = Image.FromFile(Disk(folder & "TextTitle.png")), started = Image.FromFile(Disk(folder & "TextTitle0.png"))
                Assert.AreEqual(started.Size, written.Size)
            End Using
        End If
    End Sub

    ' Job 15, B09: five text fields, each edited in FormBc02 and shown in its own box; the
    ' bottom title that Start writes is FormBc02's, and an address of only the postal mark clears
    ' the address and leaves the event name.
    <Test>
    Public Sub NoticeFieldsAreWrittenAndAnEmptyAddressIsCleared()
        OpenBoard("B09")
        Dim board = Forms.FormB09
        For Each box As PictureBox In {board.PictureBox0, board.PictureBox2, board.PictureBox3, board.PictureBox4, board.PictureBox5}
            Click(box)
            WriteTitle("〒231 みなと")
            Assert.IsNotNull(box.BackgroundImage, box.Name)
        Next
        ' A lone postal mark as the event name is text, and leaves the address as it was.
        Click(board.PictureBox2)
        WriteTitle("〒")
        Dim kept As Bitmap = board.PictureBox3.BackgroundImage
        Assert.Greater(Ink(kept, New Rectangle(0, 0, kept.Width, kept.Height)), 10, "address kept")
        Click(board.PictureBox3)
        WriteTitle("〒")
        Dim address As Bitmap = board.PictureBox3.BackgroundImage
        Assert.AreEqual(0, Ink(address, New Rectangle(0, 0, address.Width, address.Height)), "address")
        Dim name As Bitmap = board.PictureBox2.BackgroundImage
        Assert.Greater(Ink(name, New Rectangle(0, 0, name.Width, name.Height)), 10, "event name")

        ' Start writes the blank bottom title from FormBc02's box, not FormBc01's.
        Forms.FormBc01.RichTextBox1.Text = "ちがう"
        Forms.FormBc02.RichTextBox1.Text = ""
        board.Start()
        Dim blank As Bitmap = Image.FromFile(Disk("C:\weldatec-mimenix\cbpic\b09\TextTitle.png"))
        Assert.AreEqual(0, Ink(blank, New Rectangle(0, 0, blank.Width, blank.Height)))
        blank.Dispose()
    End Sub

    ' Job 15, P01: the organiser and the contact texts.
    <Test>
    Public Sub PostcardOrganiserAndContactAreWritten()
        OpenBoard("P01")
        Dim board = Forms.FormP01
        For Each box As PictureBox In {board.PictureBox2, board.PictureBox3}
            Click(box)
            WriteTitle("みなと会")
            Assert.IsNotNull(box.BackgroundImage, box.Name)
        Next
    End Sub

    ' Job 16: a click on the B10 board itself chooses the page colour, which prints.
    <Test>
    Public Sub B10PageColourIsChosenByClickingTheBoard()
        OpenBoard("B10")
        Dim board = Forms.FormB10
        Dim chosen As Color = Color.FromArgb(250, 200, 30)
        Expect(ColorChoice(chosen))
        Click(board)
        AssertAnswered()
        Assert.AreEqual("250,200,30", board.strRGB(0))
        Assert.AreEqual(chosen.ToArgb(), board.BackColor.ToArgb())
        Assert.AreEqual(chosen.ToArgb(), Forms.FormBc01.RichTextBox1.BackColor.ToArgb())
        Assert.AreEqual(chosen.ToArgb(), PrintedPage(board).GetPixel(3, 3).ToArgb())
        Expect(Cancel())
        Click(board)
        AssertAnswered()
        Assert.AreEqual("250,200,30", board.strRGB(0))
    End Sub

    ' Job 17: Save, New and Open give back the pictures, frame colours, names and title, each
    ' layout through its own Save; saving again writes the same files.
    <TestCase("B01", 9, 19)> <TestCase("B02", 4, 14)> <TestCase("B05", 12, 112)> <TestCase("P04", 3, 13)>
    Public Sub OpenRestoresASavedBoard(code As String, n As Integer, frame As Integer)
        Dim board = OpenBoard(code)
        Dim chosen As Color = Color.FromArgb(0, 99, 200)
        DropFromCatalogue(Slot(board, n), "c00001.png", Staged)
        Expect(ColorChoice(chosen))
        Click(Slot(board, frame))
        ' ASCII: Mono's RichTextBox does not write other characters to RTF so that they read back.
        Click(Slot(board, 0))
        WriteTitle("Summer fair")
        Expect(FileName("summer"))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form2.Save_Button)
        AssertAnswered()
        Dim folder As String = Disk("C:\weldatec-mimenix\cbpic\" & code & "\summer\")
        Dim saved() As String = {File.ReadAllText(folder & "framecolor.txt"), File.ReadAllText(folder & "summer.txt")}
        Assert.AreEqual("b00000.png", File.ReadAllLines(folder & "summer.txt")(If(n = 1, 2, 1)), "a blank slot's name")
        Dim printed As Integer = Count(PrintedPage(board), Red)

        Click(Forms.Form2.New_Button)
        Assert.IsNull(Slot(board, n).Image)
        Assert.IsNull(Slot(board, 0).BackgroundImage)
        Assert.AreNotEqual("0,99,200", board.strRGB(n))

        Expect(FileName("summer.ccb"))
        Click(Forms.Form2.Open_Button)
        AssertAnswered()
        Assert.AreEqual(Red.ToArgb(), Colour(Slot(board, n)))
        Assert.AreEqual("c00001.png", board.ImageFileName(n))
        Assert.AreEqual("0,99,200", board.strRGB(n))
        Assert.AreEqual(chosen.ToArgb(), Slot(board, frame).BackColor.ToArgb())
        Assert.IsNotNull(Slot(board, 0).BackgroundImage)
        Assert.AreEqual("", Forms.Form2.strKubun)
        Assert.AreEqual(printed, Count(PrintedPage(board), Red))

        Click(Slot(board, 0))
        Assert.AreEqual("Summer fair", TitleText())
        Expect(FileName("summer"))
        Expect(Message(DialogResult.OK))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form2.Save_Button)
        AssertAnswered()
        Assert.AreEqual(saved, {File.ReadAllText(folder & "framecolor.txt"), File.ReadAllText(folder & "summer.txt")})
        Assert.IsTrue(File.Exists(folder & "image" & n.ToString("00") & ".png"))
    End Sub

    ' Job 17: B09's five fields and P01's two texts come back where their editor shows them.
    <TestCase("B09", 0, 2, 3, 4, 5)>
    <TestCase("P01", 2, 3)>
    Public Sub OpenRestoresTitleFields(code As String, ParamArray boxes() As Integer)
        Dim board = OpenBoard(code)
        For Each n In boxes
            Click(Slot(board, n))
            WriteTitle("Minato " & n)
        Next
        Expect(FileName("fields"))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form2.Save_Button)
        AssertAnswered()
        Click(Forms.Form2.New_Button)
        Expect(FileName("fields.ccb"))
        Click(Forms.Form2.Open_Button)
        AssertAnswered()
        For Each n In boxes
            Assert.IsNotNull(Slot(board, n).BackgroundImage, "box " & n)
        Next
        Click(Slot(board, boxes(1)))
        Assert.AreEqual("Minato " & boxes(1), TitleText())
    End Sub

    <Test>
    Public Sub OpeningABoardWhosePicturesAreGoneSaysSo()
        OpenBoard("B02")
        Expect(FileName("gone"))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form2.Save_Button)
        AssertAnswered()
        Directory.Delete(Disk("C:\weldatec-mimenix\cbpic\b02\gone"), True)
        Dim said As New List(Of String)
        Expect(FileName("gone.ccb"))
        Expect(Message(DialogResult.OK, said))
        Click(Forms.Form2.Open_Button)
        AssertAnswered()
        Assert.AreEqual({"画像ファイルが見つかりません"}, said)
    End Sub

    ' Job 18: Print goes to the chosen printer on A4, or on postcard paper for P layouts.
    <TestCase("B01", "595 842")>
    <TestCase("P04", "432 288")>
    Public Sub PrintUsesThePaperOfTheLayout(code As String, size As String)
        OpenBoard(code)
        Dim tray As String = Environment.GetEnvironmentVariable("CUPS_PDF_DIR")
        For Each f In Directory.GetFiles(tray) : File.Delete(f) : Next
        Expect(Accept())
        Click(Forms.Form2.Print_Button)
        AssertAnswered()
        WaitFor(Function() Directory.GetFiles(tray).Length > 0, "the printed page")
        Dim pdf As String = Encoding.ASCII.GetString(File.ReadAllBytes(Directory.GetFiles(tray)(0)))
        StringAssert.StartsWith("%PDF", pdf)
        StringAssert.Contains("/MediaBox [0 0 " & size & "]", pdf)
    End Sub

    ' Job 18: PDF prints to "Microsoft Print to PDF" into the chosen file.
    <Test>
    Public Sub PdfWritesTheChosenFile()
        OpenBoard("B06")
        Dim pdf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "board.pdf")
        Dim said As New List(Of String)
        Expect(FileName("board"))
        Expect(Message(DialogResult.OK, said))
        Click(Forms.Form2.PDF_Button)
        AssertAnswered()
        Assert.AreEqual({"ＰＤＦファイルを作成しました"}, said)
        Assert.AreEqual("%PDF", Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
    End Sub

    ' On a machine whose only printer is another one, the PDF button says it cannot make a PDF.
    <Test>
    Public Sub PdfIsRefusedWithoutThePdfPrinter()
        OpenBoard("B03")
        Dim said As New List(Of String)
        Environment.SetEnvironmentVariable("CUPS_STUB_PRINTER", "Office laser")
        Try
            Expect(FileName("refused"))
            Expect(Message(DialogResult.OK, said))
            Click(Forms.Form2.PDF_Button)
            AssertAnswered()
        Finally
            Environment.SetEnvironmentVariable("CUPS_STUB_PRINTER", Nothing)
        End Try
        Assert.AreEqual({"ＰＤＦファイルを作成できません"}, said)
        Assert.IsFalse(File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "refused.pdf")))
    End Sub

    ' Job 19: Upload opens the upload screen and the editor stays; Select goes back to the paper
    ' picker; Close closes the editor.
    <Test>
    Public Sub UploadSelectAndClose()
        OpenBoard("B07")
        Click(Forms.Form2.Upload_Button)
        Assert.IsTrue(Forms.Form7.Visible)
        Assert.AreEqual("https://illust-download.example/img_dl/upload.htm", Forms.Form7.WebView21.CoreWebView2.Source)
        Assert.IsTrue(Forms.Form2.Visible)
        Forms.Form7.Close()
        Click(Forms.Form2.Select_Button)
        Assert.IsTrue(Forms.Form8.Visible)
        Assert.IsFalse(Forms.Form2.Visible)
        MouseDown(Forms.Form8.ButtonP03)
        Assert.IsTrue(Forms.FormP03.Visible)
        Click(Forms.Form2.Close_Button)
        Assert.IsFalse(Forms.Form2.Visible)
    End Sub
End Class
