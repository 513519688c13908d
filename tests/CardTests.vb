Imports System.Collections.Generic
Imports System.Text

''' <summary>The card editor, Form1, opened from the opening menu (jobs 5 to 10).</summary>
<TestFixture>
Public Class CardTests
    ''' <summary>
    ''' Path where the card editor's catalogue download lands. DropFromCatalogue waits for this file
    ''' to exist and be non-empty before it drops. Its default path is the board editor's folder, so
    ''' every card test passes this one explicitly.
    ''' </summary>
    Private Const Staged As String = "C:\weldatec-mimenix\ccpic\temporary\pic.png"
    ''' <summary>
    ''' Red is the colour Pixel reads from c00001.png in a slot, and Blue the colour it reads from
    ''' c00003.png. Both are kept as ARGB integers so they compare directly with what GetPixel
    ''' returns.
    ''' </summary>
    Private ReadOnly Red As Integer = Color.FromArgb(220, 40, 40).ToArgb()
    Private ReadOnly Blue As Integer = Color.FromArgb(40, 80, 220).ToArgb()

    ''' <summary>
    ''' Each test starts with the opening menu shown and the card editor opened from its card
    ''' button. Any later click assumes Form1 is already visible.
    ''' </summary>
    <SetUp>
    Public Sub OpenCardEditor()
        Forms.Form3.Show()
        Click(Forms.Form3.Button2)
        WaitFor(Function() Forms.Form1.Visible, "the card editor")
    End Sub

    ''' <summary>
    ''' AssertAnswered runs first so that queued answers no dialog used, or dialogs nobody expected,
    ''' fail this test and are cleared before the next one. The editor is then closed only if a test
    ''' has not closed it already.
    ''' </summary>
    <TearDown>
    Public Sub CloseCardEditor()
        AssertAnswered()
        If Forms.Form1.Visible Then Click(Forms.Form1.Close_Button)
    End Sub

    ''' <summary>
    ''' Samples one fixed point of the slot's bitmap. It only works on a slot that holds a picture,
    ''' so empty slots are checked through Image being Nothing instead.
    ''' </summary>
    Private Shared Function Pixel(box As PictureBox) As Integer
        Return CType(box.Image, Bitmap).GetPixel(60, 20).ToArgb()
    End Function

    ' Job 5: the catalogue pane opens on page 1 and each button shows its page.
    <Test>
    Public Sub IllustButtonsShowCataloguePages()
        Dim card = Forms.Form1
        Assert.AreEqual("https://illust.example/img_dl/illust01.htm", card.WebView21.CoreWebView2.Source)
        ' Counting down from 13 means every click moves the pane to a different page, and the last
        ' click brings it back to page 1. The page number is written with two digits, so i = 7
        ' gives page 07.
        For i As Integer = 13 To 1 Step -1
            ' Find searches nested containers; a missing button fails here with an index error
            ' rather than a wrong page.
            Click(card.Controls.Find("Illust_Button" & i, True)(0))
            Assert.AreEqual("https://illust.example/img_dl/illust" & i.ToString("00") & ".htm", card.WebView21.CoreWebView2.Source)
        Next
    End Sub

    ' Job 6.
    <Test>
    Public Sub CataloguePictureDropsIntoSlot()
        Dim card = Forms.Form1
        DropFromCatalogue(card.PictureBox3, "c00002.png", Staged)
        Assert.AreEqual(Color.FromArgb(40, 170, 60).ToArgb(), Pixel(card.PictureBox3))
        ' ImageFileName is indexed by slot number, so slot 3's name is at index 3.
        Assert.AreEqual("c00002.png", card.ImageFileName(3))
        ' The per-slot stage copy uses the two-digit slot number, so slot 3 maps to Image03.png.
        ' The drop must remove that copy once the picture is placed.
        Assert.IsFalse(File.Exists(Disk("C:\weldatec-mimenix\ccpic\temporary\Image03.png")), "the slot's stage copy is removed")
    End Sub

    ' Job 7: the name follows the picture; a picture dragged off the card is gone with its name.
    <Test>
    Public Sub PictureMovesBetweenSlotsAndLeavesWhenDraggedOff()
        Dim card = Forms.Form1
        DropFromCatalogue(card.PictureBox1, "c00001.png", Staged)
        DropFromCatalogue(card.PictureBox4, "c00003.png", Staged)
        ' The moved picture and its name both leave slot 1. Slot 4 is listed too, to show that an
        ' unrelated slot keeps its name.
        DragPicture(card.PictureBox1, card.PictureBox2)
        Assert.IsNull(card.PictureBox1.Image)
        Assert.AreEqual(Red, Pixel(card.PictureBox2))
        Assert.AreEqual({"", "c00001.png", "", "c00003.png"}, {card.ImageFileName(1), card.ImageFileName(2), card.ImageFileName(3), card.ImageFileName(4)})
        ' With no target, only the source sees the drag end, so the picture and its name must go
        ' from slot 4 while slot 2 stays as it was.
        DragPicture(card.PictureBox4, Nothing)
        Assert.IsNull(card.PictureBox4.Image)
        Assert.AreEqual("", card.ImageFileName(4))
        Assert.AreEqual("c00001.png", card.ImageFileName(2))
    End Sub

    ' Job 8: Save writes the card file, the pictures and the name list; New clears; Open reads
    ' them back.
    <Test>
    Public Sub SavedCardComesBackAfterNew()
        Dim card = Forms.Form1
        DropFromCatalogue(card.PictureBox1, "c00001.png", Staged)
        DropFromCatalogue(card.PictureBox10, "c00003.png", Staged)
        Dim said As New List(Of String)
        ' Both answers are queued before the click because Save opens the dialogs modally and the
        ' click does not return until they close. The dialog timer hands them out in order: the
        ' file name first, then OK on the completion message.
        Expect(FileName("walk"))
        Expect(Message(DialogResult.OK, said))
        Click(card.Save_Button)
        AssertAnswered()
        Assert.AreEqual({"保存しました"}, said)
        ' The card file holds the path of the card's picture folder as its only text.
        Assert.AreEqual("C:\weldatec-mimenix\ccpic\/walk\", File.ReadAllText(Disk("C:\weldatec-mimenix\cc\walk.ccc")))
        ' Only filled slots get a picture file, named by two-digit slot number. That is why
        ' image01 and image10 exist and image02 does not.
        Assert.IsTrue(File.Exists(Disk("C:\weldatec-mimenix\ccpic\walk\image01.png")))
        Assert.IsTrue(File.Exists(Disk("C:\weldatec-mimenix\ccpic\walk\image10.png")))
        Assert.IsFalse(File.Exists(Disk("C:\weldatec-mimenix\ccpic\walk\image02.png")))
        ' The name list is read as Shift-JIS, the encoding the card editor writes it in.
        Dim names() As String = File.ReadAllLines(Disk("C:\weldatec-mimenix\ccpic\walk\walk.txt"), Encoding.GetEncoding("shift_jis"))
        ' Blank slots are written as the blank picture's name.
        Assert.AreEqual({"c00000.png", "c00001.png", "c00000.png"}, names.Take(3).ToArray())
        ' The list is indexed by slot number, so index 10 is slot 10. Index 0 also holds the blank
        ' picture's name.
        Assert.AreEqual("c00003.png", names(10))

        Click(card.New_Button)
        Assert.IsNull(card.PictureBox1.Image)
        Assert.AreEqual("", card.ImageFileName(1))

        ' Open expects only the file dialog. A message box on a successful open would show up as
        ' unexpected in AssertAnswered.
        Expect(FileName("walk.ccc"))
        Click(card.Open_Button)
        AssertAnswered()
        Assert.AreEqual(Red, Pixel(card.PictureBox1))
        Assert.AreEqual(Blue, Pixel(card.PictureBox10))
        ' Slot 2 was written with the blank picture's name, yet it must come back empty, and with
        ' an empty name rather than the placeholder.
        Assert.IsNull(card.PictureBox2.Image)
        Assert.AreEqual("c00001.png", card.ImageFileName(1))
        Assert.AreEqual("c00003.png", card.ImageFileName(10))
    End Sub

    ' Job 7 after a save: the blank slots' placeholder names do not take a moved picture's name.
    <Test>
    Public Sub PictureMovedAfterSavingKeepsItsName()
        Dim card = Forms.Form1
        DropFromCatalogue(card.PictureBox1, "c00001.png", Staged)
        Expect(FileName("moved"))
        Expect(Message(DialogResult.OK))
        Click(card.Save_Button)
        AssertAnswered()
        ' After a save the editor has seen placeholder names for the blank slots. Moving the
        ' picture must still leave slots 1 and 2 with empty names.
        DragPicture(card.PictureBox1, card.PictureBox3)
        Assert.AreEqual({"", "", "c00001.png"}, {card.ImageFileName(1), card.ImageFileName(2), card.ImageFileName(3)})
    End Sub

    ' Saving over a card replaces its pictures: a slot emptied since leaves no old picture.
    <Test>
    Public Sub SavingOverACardDropsPicturesNoLongerThere()
        Dim card = Forms.Form1
        DropFromCatalogue(card.PictureBox2, "c00002.png", Staged)
        Expect(FileName("twice"))
        Expect(Message(DialogResult.OK))
        Click(card.Save_Button)
        AssertAnswered()
        DragPicture(card.PictureBox2, Nothing)
        DropFromCatalogue(card.PictureBox3, "c00001.png", Staged)
        ' The second save to the same name raises two message boxes after the file dialog, and
        ' each is answered OK in turn.
        Expect(FileName("twice"))
        Expect(Message(DialogResult.OK))
        Expect(Message(DialogResult.OK))
        Click(card.Save_Button)
        AssertAnswered()
        ' Slot 2 was emptied before the second save, so its picture from the first save must not
        ' remain in the folder.
        Assert.IsFalse(File.Exists(Disk("C:\weldatec-mimenix\ccpic\twice\image02.png")))
        Assert.IsTrue(File.Exists(Disk("C:\weldatec-mimenix\ccpic\twice\image03.png")))
    End Sub

    <Test>
    Public Sub OpeningACardWhosePicturesAreGoneSaysSo()
        Dim card = Forms.Form1
        ' Saving an empty card still creates its picture folder, which is then deleted with its
        ' contents so that Open finds the card file but no pictures.
        Expect(FileName("gone"))
        Expect(Message(DialogResult.OK))
        Click(card.Save_Button)
        AssertAnswered()
        Directory.Delete(Disk("C:\weldatec-mimenix\ccpic\gone"), True)
        Dim said As New List(Of String)
        Expect(FileName("gone.ccc"))
        Expect(Message(DialogResult.OK, said))
        Click(card.Open_Button)
        AssertAnswered()
        ' Exactly one message is expected, and it must be the pictures-not-found text.
        Assert.AreEqual({"画像ファイルが見つかりません"}, said)
    End Sub

    ' Job 9: Print goes to the chosen printer, here the PDF printer's tray.
    <Test>
    Public Sub PrintSendsTheCardToThePrinter()
        Dim card = Forms.Form1
        DropFromCatalogue(card.PictureBox1, "c00001.png", Staged)
        ' The folder the PDF printer writes to comes from the environment. It is emptied first so
        ' that any file found afterwards belongs to this print.
        Dim tray As String = Environment.GetEnvironmentVariable("CUPS_PDF_DIR")
        For Each f In Directory.GetFiles(tray) : File.Delete(f) : Next
        Expect(Accept())
        Click(card.Print_Button)
        AssertAnswered()
        ' Printed output appears some time after the dialog closes, so the test waits (up to
        ' WaitFor's 20 seconds) instead of checking at once.
        WaitFor(Function() Directory.GetFiles(tray).Length > 0, "the printed page")
        ' The first four bytes of the output are compared with the PDF file signature.
        Assert.AreEqual("%PDF", Encoding.ASCII.GetString(File.ReadAllBytes(Directory.GetFiles(tray)(0)), 0, 4))
    End Sub

    ' Job 9: PDF asks about cutting lines and a file name and prints to "Microsoft Print to PDF".
    <Test>
    Public Sub PdfWritesTheChosenFile()
        Dim card = Forms.Form1
        Dim pdf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "card.pdf")
        Dim said As New List(Of String)
        ' Yes answers the cutting-line question. The file dialog comes next, and the completion
        ' message after it.
        Expect(Message(DialogResult.Yes, said))
        Expect(FileName("card"))
        Expect(Message(DialogResult.OK, said))
        Click(card.PDF_Button)
        AssertAnswered()
        Assert.AreEqual({"切り取り線を付けますか", "ＰＤＦファイルを作成しました"}, said)
        ' Answering Yes leaves intFrame at 1.
        Assert.AreEqual(1, card.intFrame)
        ' The file name card with no folder ends up as card.pdf in the Documents folder.
        Assert.AreEqual("%PDF", Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
    End Sub

    ' Job 10.
    <Test>
    Public Sub UploadOpensTheUploadScreenAndCloseClosesTheEditor()
        Dim card = Forms.Form1
        Click(card.Upload_Button)
        ' Upload opens Form4 without a modal dialog, since no answer is queued.
        Assert.IsTrue(Forms.Form4.Visible)
        Assert.AreEqual("https://illust.example/img_dl/upload.htm", Forms.Form4.WebView21.CoreWebView2.Source)
        Assert.IsTrue(card.Visible, "the editor stays open")
        Forms.Form4.Close()
        Click(card.Close_Button)
        ' The editor is hidden here, so TearDown skips its own close.
        Assert.IsFalse(card.Visible)
    End Sub
End Class
