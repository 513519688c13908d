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

    ' Job 15 (FormBc01) and the one data folder: the title written for B01 is what Save copies
    ' and what PrintPage draws.
    <Test>
    Public Sub TitleFromFormBc01IsSavedAndPrinted()
        OpenBoard("B01")
        Dim board = Forms.FormB01
        Dim band As New Rectangle(40, 20, 720, 130)
        Assert.AreEqual(0, Ink(PrintedPage(board), band))
        Click(board.PictureBox0)
        Assert.IsTrue(Forms.FormBc01.Visible)
        Forms.FormBc01.RichTextBox1.Text = "えんそく"
        MouseDown(Forms.FormBc01.OKButton)
        Assert.IsNotNull(board.PictureBox0.BackgroundImage)
        Assert.Greater(Ink(PrintedPage(board), band), 10)
        Expect(FileName("title"))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form2.Save_Button)
        AssertAnswered()
        Assert.AreEqual(File.ReadAllBytes(Disk("C:\weldatec-mimenix\cbpic\b01\TextTitle.png")), File.ReadAllBytes(Disk("C:\weldatec-mimenix\cbpic\b01\title\TextTitle.png")))
        Assert.AreEqual(File.ReadAllBytes(Disk("C:\weldatec-mimenix\cbpic\b01\TextTitle.rtf")), File.ReadAllBytes(Disk("C:\weldatec-mimenix\cbpic\b01\title\TextTitle.rtf")))
    End Sub
End Class
