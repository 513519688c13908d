Imports System.Collections.Generic
Imports System.IO.Compression

''' <summary>The opening menu, Form3 (jobs 1 and 4).</summary>
<TestFixture>
Public Class StartTests
    ''' <summary>
    ''' Closes the board editor and the card editor if a test left them open, so the next test
    ''' starts from the menu alone.
    ''' </summary>
    <TearDown>
    Public Sub Close()
        CloseBoard()
        If Forms.Form1.Visible Then Forms.Form1.Close()
    End Sub

    ' Job 1: the two notice panes are sent to their pages when the opening menu loads.
    <Test>
    Public Sub NoticePanesShowTheirPagesAtStart()
        ' Pump lets the load handlers run and the panes start navigating before their sources are
        ' read.
        Forms.Form3.Show()
        Pump()
        Assert.AreEqual("https://www.minato-kai.example/img_dl/osirase.html", Forms.Form3.WebView22.CoreWebView2.Source)
        Assert.AreEqual("https://www.minato-kai.example/news/sp/top-umekomi.php", Forms.Form3.WebView23.CoreWebView2.Source)
    End Sub

    ' Job 4: Backup zips the one data folder, saved cards and boards included; Restore puts the
    ' zip's content back in place of the folder.
    <Test>
    Public Sub BackupHoldsCardsAndBoardsAndRestoreBringsThemBack()
        ' A saved card and a saved board, both named kept, give the backup content in each data
        ' area.
        Forms.Form3.Show()
        Click(Forms.Form3.Button2)
        DropFromCatalogue(Forms.Form1.PictureBox1, "c00001.png", "C:\weldatec-mimenix\ccpic\temporary\pic.png")
        Expect(FileName("kept"))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form1.Save_Button)
        AssertAnswered()
        Forms.Form1.Close()
        OpenBoard("B02")
        Expect(FileName("kept"))
        Expect(Message(DialogResult.OK))
        Click(Forms.Form2.Save_Button)
        CloseBoard()

        Dim zip As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "data.zip")
        Dim said As New List(Of String)
        Expect(FileName("data"))
        Expect(Message(DialogResult.OK, said))
        ' Backup is driven through a mouse-down on its button, not a click. The answer data makes
        ' it write data.zip in the Documents folder.
        MouseDown(Forms.Form3.BackupButton)
        AssertAnswered()
        Assert.AreEqual({"バックアップが完了しました。"}, said)
        Using archive As ZipArchive = ZipFile.OpenRead(zip)
            ' Entry names are normalised to forward slashes so that either separator in the zip
            ' matches. Board folders appear lowercase, as b02.
            Dim names = archive.Entries.Select(Function(entry) entry.FullName.Replace("\", "/")).ToList()
            CollectionAssert.IsSubsetOf({"cc/kept.ccc", "ccpic/kept/image01.png", "ccpic/kept/kept.txt", "cb/b02/kept.ccb", "cbpic/b02/kept/framecolor.txt"}, names)
        End Using

        Dim card As String = Disk("C:\weldatec-mimenix\cc\kept.ccc")
        ' A deleted card and an added stray file show whether Restore replaces the folder: the
        ' card must return and the stray file must be gone.
        File.Delete(card)
        File.WriteAllText(Disk("C:\weldatec-mimenix\stray.txt"), "not in the backup")
        said.Clear()
        ' The file dialog is given the zip's full path, not just a name.
        Expect(FileName(zip))
        Expect(Message(DialogResult.OK, said))
        MouseDown(Forms.Form3.RestoreButton)
        AssertAnswered()
        Assert.AreEqual({"バックアップファイルを復元しました。"}, said)
        Assert.IsTrue(File.Exists(card))
        Assert.IsFalse(File.Exists(Disk("C:\weldatec-mimenix\stray.txt")))
    End Sub

    ' Job 4: a file that is not a backup leaves the data folder as it was.
    <Test>
    Public Sub RestoringAFileThatIsNoBackupKeepsTheData()
        Forms.Form3.Show()
        Dim kept As String = Disk("C:\weldatec-mimenix\kept.txt")
        File.WriteAllText(kept, "data")
        Dim zip As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "broken.zip")
        ' A text file posing as a zip makes the restore fail.
        File.WriteAllText(zip, "not a zip")
        Dim said As New List(Of String)
        Expect(FileName(zip))
        Expect(Message(DialogResult.OK, said))
        MouseDown(Forms.Form3.RestoreButton)
        AssertAnswered()
        ' Only the start of the failure message is fixed, so the test matches its prefix.
        StringAssert.StartsWith("バックアップファイルの復元に失敗しました。", said(0))
        ' The data folder must be left as it was, so kept.txt still holds its text.
        Assert.AreEqual("data", File.ReadAllText(kept))
    End Sub
End Class
