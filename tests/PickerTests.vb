''' <summary>The opening menu's buttons and the paper picker (jobs 2 and 11).</summary>
<TestFixture>
Public Class PickerTests
    ''' <summary>
    ''' Closes whatever a test left open. Each form is checked for Visible first, so tests that
    ''' closed their own forms do no harm.
    ''' </summary>
    <TearDown>
    Public Sub CloseAll()
        CloseBoard()
        If Forms.Form1.Visible Then Forms.Form1.Close()
        If Forms.Form8.Visible Then Forms.Form8.Close()
    End Sub

    ' Job 2.
    <Test>
    Public Sub MenuButtonsOpenTheEditorsAndClose()
        Forms.Form3.Show()
        Click(Forms.Form3.Button2)
        Assert.IsTrue(Forms.Form1.Visible, "card editor")
        Click(Forms.Form3.Button1)
        Assert.IsTrue(Forms.Form8.Visible, "paper picker")
        ' The menu's third button closes the menu itself.
        Click(Forms.Form3.Button3)
        Assert.IsFalse(Forms.Form3.Visible)
    End Sub

    ' Job 11 and the first half of job 12: each layout button opens the board editor with that
    ' layout shown in it and its folders made.
    <TestCase("B01")> <TestCase("B02")> <TestCase("B03")> <TestCase("B04")> <TestCase("B05")>
    <TestCase("B06")> <TestCase("B07")> <TestCase("B08")> <TestCase("B09")> <TestCase("B10")>
    <TestCase("B11")> <TestCase("P01")> <TestCase("P02")> <TestCase("P03")> <TestCase("P04")>
    <TestCase("P05")> <TestCase("P06")> <TestCase("P07")> <TestCase("P08")> <TestCase("P09")>
    <TestCase("P10")> <TestCase("P11")> <TestCase("P12")> <TestCase("P13")> <TestCase("P14")>
    <TestCase("P15")> <TestCase("P16")>
    Public Sub LayoutButtonOpensItsLayout(code As String)
        ' OpenBoard returns the layout form that was shown. It must be a child of the board editor
        ' Form2, and the menu's PaperType must hold the layout code.
        Dim shown As Form = OpenBoard(code)
        Assert.AreEqual(code, Forms.Form3.PaperType.Text)
        Assert.IsFalse(Forms.Form8.Visible, "the picker closes")
        Assert.AreSame(Forms.Form2, shown.MdiParent)
        Assert.IsTrue(shown.Visible)
        ' Disk lowercases paths, so code B01 is looked for as folder b01.
        Assert.IsTrue(Directory.Exists(Disk("C:\weldatec-mimenix\cb\" & code)))
        Assert.IsTrue(Directory.Exists(Disk("C:\weldatec-mimenix\cbpic\" & code)))
    End Sub

    <Test>
    Public Sub PickerCloseButtonClosesIt()
        Forms.Form3.Show()
        Click(Forms.Form3.Button1)
        Click(Forms.Form8.CloseButton)
        Assert.IsFalse(Forms.Form8.Visible)
        ' Closing the picker must not leave the board editor open.
        Assert.IsFalse(Forms.Form2.Visible)
    End Sub
End Class
