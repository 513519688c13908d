' Builds a ten-picture card. Pictures dragged from the embedded WebView2 page are downloaded by
' the name on the clipboard and shown in PictureBox1–10. They can be rearranged by dragging
' between boxes, saved to and reopened from a folder per card, and printed or written to PDF in a
' grid of two columns and five rows. Box N is paired with ImageFileName(N), which holds that
' picture's source name; slot 0 is scratch space that CheckPic uses to carry a name from the
' emptied source box to the drop target. Dragging depends on shared flags set in a fixed order:
' MouseDown sets intMove, DragEnter downloads and sets intDrag, QueryContinueDrag empties the
' source, and DragDrop fills the target and consumes the flags.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Net

Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Imports Microsoft.Web.WebView2.Core

Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Drawing
Imports System.Security.Cryptography
Imports Ionic.Zip
Public Class Form1
    ''' <summary>
    ''' Set to 1 by a MouseDown on a box that holds a picture, and back to 0 by the next MouseMove
    ''' once the drag is over. DragEnter and DragDrop read it to tell a move between boxes (1) from
    ''' a picture arriving from the web view (0).
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' While it is 1, MouseMove returns at once, without starting a drag or resetting the other
    ''' flags. Every reset in this form puts it back to 0.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' Full address of the picture to download, built by GetimgFileName from the CatalogueFolder
    ''' setting and the clipboard text. Each external drop sets it back to Nothing.
    ''' </summary>
    Dim wvFaleName As String
    ''' <summary>
    ''' Armed by MouseDown on a box that holds a picture. The very next MouseMove starts the drag
    ''' and clears it, so a drag begins on the first move with no distance threshold.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 while a downloaded picture waits in pic.png for an external drop. GetimgFileName and
    ''' ImageDelete set it to 1; a failed download and each completed external drop set it to 0.
    ''' While it is 0, a drop that is not a move does nothing.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Staging file pic.png in strPath0, overwritten by every download. No Image may keep it open
    ''' after a drop, or the next download could not replace it.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' Staging folder, set in Form1_Load. It holds pic.png and the short-lived ImageNN.png copies
    ''' made while a drop is handled.
    ''' </summary>
    Dim strPath0 As String
    ''' <summary>
    ''' Scratch path reused by the L0 step of every DragDrop handler to name the staging copy it
    ''' deletes.
    ''' </summary>
    Dim strPath00 As String
    ''' <summary>
    ''' Root folder, ending in a backslash. Every other path in this form is built from it by plain
    ''' string concatenation, so the trailing backslash must stay.
    ''' </summary>
    Dim strPathMain As String
    ''' <summary>
    ''' Card name: the chosen .ccc path with its folder and extension cut off. It names both the
    ''' picture folder and the name list inside it.
    ''' </summary>
    Dim filename00 As String
    ''' <summary>
    ''' The chosen .ccc path without its extension. Save_Button appends .ccc again when it writes
    ''' the card file.
    ''' </summary>
    Dim filename0 As String
    ''' <summary>
    ''' The card's picture folder, ending in a backslash, built from strPathMain and filename00.
    ''' </summary>
    Dim strPass As String

    ''' <summary>
    ''' Path of the name list, &lt;card&gt;\&lt;card&gt;.txt, inside the picture folder.
    ''' </summary>
    Dim strPicFileName As String
    Dim boolFile_Exists As Boolean

    ''' <summary>
    ''' Eleven entries. Entries 1–10 hold the source name of the picture in PictureBox1–10, or ""
    ''' when there is none. Entry 0 is a scratch slot that CheckPic fills with a name taken from a
    ''' box that has just been emptied.
    ''' </summary>
    Public ImageFileName(10) As String
    ''' <summary>
    ''' Set to 1 by PDF_Button. While it is 1, the framed branches of PrintPage shift every picture
    ''' 15 across and 20 down.
    ''' </summary>
    Public intPDF As Integer = 0
    ''' <summary>
    ''' 1 when the user asked PDF_Button for dashed cut lines. PrintPage draws the frames, and
    ''' applies the intPDF offsets, only in that case.
    ''' </summary>
    Public intFrame As Integer

    ''' <summary>
    ''' Called from every DragEnter. It first arms intDrag, then downloads into pic.png the file
    ''' that the clipboard text names under the png_files/ folder of CatalogueFolder, replacing the
    ''' previous download. The drop handlers later load pic.png and copy the clipboard text into
    ''' ImageFileName, so the clipboard must still hold the same name when the drop lands. Because
    ''' it runs on every entry into a box, a move between boxes also triggers a download and leaves
    ''' intDrag at 1.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        ' Example: with CatalogueFolder ending in "/" and clipboard text c01234.png, the address
        ' is that folder followed by png_files/c01234.png.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & Clipboard.GetText()
        strFilePic = strPath0 & "pic.png"
        Dim wc As WebClient = Nothing
        ' New Uri needs an absolute address, so CatalogueFolder has to hold one. The Uri is built
        ' before the Try, so only errors from DownloadFile reach the WebException handler below.
        Dim fileUri As New Uri(wvFaleName)
        wc = New WebClient
        ' The download finishes before this call returns, so a drop loads the whole picture.
        ' If the download fails, the drop is disarmed.
        Try
            wc.DownloadFile(fileUri, strFilePic)
        Catch ex As WebException
            intDrag = 0
        End Try
        wc.Dispose()
    End Sub
    ''' <summary>
    ''' Empties the card. Each box's image is disposed and the box is cleared, all eleven names
    ''' including scratch slot 0 are blanked, and the drag flags go back to their idle values with
    ''' intDrag armed. Form1_Load, New_Button and Open_Button call it. It changes no files on disk.
    ''' </summary>
    Public Sub ImageDelete()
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
        ' Index 0 is included, so no name left in the scratch slot by an earlier CheckPic survives
        ' a reset.
        For i1 As Integer = 0 To 10
            ImageFileName(i1) = ""
        Next
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Creates the folder tree, enables dropping on all ten boxes, clears the card and starts the
    ''' web view. InitializeAsync is an Async Sub called without Await, so Load returns before
    ''' CoreWebView2 exists. The Illust buttons depend on it having finished.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' All files are kept under C:\weldatec-mimenix\. The .ccc files go in cc\, each card's pictures
        ' and name list in ccpic\<card name>\, and download staging in ccpic\temporary\.
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "ccpic\temporary\"
        ' Directory.CreateDirectory also creates any missing parent folders and does nothing for a
        ' folder that already exists, so these checks only skip calls that would have no effect.
        If System.IO.Directory.Exists(strPathMain) = False Then
            System.IO.Directory.CreateDirectory(strPathMain)
        End If

        If Directory.Exists(strPathMain & "cc\") = False Then
            Directory.CreateDirectory(strPathMain & "cc\")
        End If
        If Directory.Exists(strPathMain & "ccpic\") = False Then
            Directory.CreateDirectory(strPathMain & "ccpic\")
        End If
        If Directory.Exists(strPath0) = False Then
            Directory.CreateDirectory(strPath0)
        End If
        ' A PictureBox raises DragEnter and DragDrop only when AllowDrop is True; without these
        ' lines none of the drop handlers would run.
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
        ' Clears every name and arms intDrag before the first drag can happen.
        ImageDelete()
        ' Started without waiting. The first page appears in the web view once the environment has
        ' been created.
        InitializeAsync()
    End Sub

    ''' <summary>
    ''' Replaces a box's picture and disposes the one it held. The new image is assigned before the
    ''' old one is disposed, so the box never refers to a disposed bitmap. Leaving out newImage
    ''' clears the box. After the call the box owns newImage, and the next call for the same box
    ''' will dispose it.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim img As Image = .Image
            If img IsNot Nothing Then
                .Image = newImage
                img.Dispose()
                img = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub
    ''' <summary>
    ''' Moves the name of a box that has just been emptied into scratch slot 0 and blanks the box's
    ''' own slot. A slot counts as emptied when it has a name but its box has no image; after a move
    ''' between boxes that is the source box. Slots are scanned from 1 to 10 and a later match
    ''' overwrites slot 0, so if several qualify only the highest one's name is kept, while all of
    ''' them are blanked.
    ''' </summary>
    Public Sub CheckPic()

        ' Cleared first, so a caller reading slot 0 sees "" when no box was emptied, and never a
        ' name left over from an earlier call.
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
    End Sub
    ''' <summary>
    ''' Arms a move only when the box holds a picture; pressing on an empty box starts nothing.
    ''' Boxes 2–10 have the same handler.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        If Not PictureBox1.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the drag on the first move after MouseDown. DoDragDrop blocks until the drag ends,
    ''' and by then the target's DragDrop has filled the target and taken the name. The flags are
    ''' reset on every move, so later moves without a fresh MouseDown do nothing.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            ' Picks up the name of a source that was emptied without any box taking it, for
            ' example when the picture was released outside every box. The name goes to slot 0 and
            ' the source slot becomes "".
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Handles both kinds of drop on box 1. For a move (intMove = 1) it installs the dragged bitmap
    ''' and, through CheckPic, takes over the source box's name. For a picture from the web view
    ''' (intMove = 0, intDrag = 1) it loads pic.png, writes a staging copy, reloads that copy free
    ''' of any file and records the clipboard text as the name. Any error jumps to L0, which also
    ''' runs after success, so the staging copy is removed either way.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox1
            If intMove = 1 Then
                ' DragEnter allowed Move only when bitmap data was present, so the dragged picture
                ' arrives here. Any picture the target already held is disposed by SChangeImage,
                ' and its name is replaced below.
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                ' The source box was emptied by its QueryContinueDrag, so CheckPic finds its name.
                ' If the picture is dropped back on its own box, that box is filled again before
                ' this call, CheckPic finds nothing, slot 0 stays "" and the name is kept.
                CheckPic()
                ' Only a non-empty name is copied, so a source with no recorded name leaves the
                ' target's old name in place.
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    ' Requires the download started in DragEnter to have succeeded. When intDrag
                    ' is 0 the drop changes nothing and only the L0 step runs.
                    If intDrag = 1 Then
                        ' Image.FromFile keeps pic.png open for as long as this image lives. The
                        ' save, dispose and CreateImage steps below end that, so the next download
                        ' can overwrite pic.png.
                        SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        ' Consumed here; the download in the next DragEnter arms it again.
                        intDrag = 0
                        ' CreateImage then reads this staging copy into a new Bitmap and closes
                        ' the file, which lets the L0 step delete it.
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")

                        ' Read from the clipboard again at drop time. It matches the downloaded
                        ' picture only if the clipboard has not changed since DragEnter.
                        ImageFileName(1) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

' Reached after a normal drop and after any error. Zoom makes the picture fit the box whichever
' path was taken. The lower-case file name refers to the same file as Image01.png because Windows
' file names ignore case. The file is deleted only if it exists, so a move, which makes no staging
' copy, has nothing to delete.
L0:
1000:
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Downloads the candidate picture, then chooses the effect shown under the cursor. A drag from
    ''' the web view (intMove = 0, no FileDrop) stays Copy if the download succeeded and becomes
    ''' None if it failed. A dragged file (FileDrop present) gets Copy, though DragDrop still uses
    ''' pic.png and not that file. A move between boxes gets Move when bitmap data is present, and
    ''' None otherwise. DragDrop is raised only when the effect is not None.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        ' Copy is the default; the branches below only override it.
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Same steps as PictureBox1_DragDrop, for slot 2 and the staging copy Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox2
            If intMove = 1 Then
                SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox2, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox2.Image.Save(strPath0 & "Image02.png")
                        PictureBox2.Image.Dispose()
                        PictureBox2.Image = Nothing
                        PictureBox2.Image = CreateImage(strPath0 & "Image02.png")
                        ImageFileName(2) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_DragEnter. Neither the download nor the chosen effect depends on which
    ''' box is entered.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Same steps as PictureBox1_DragDrop, for slot 3 and Image03.png.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox3.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)


        With PictureBox3
            ' Zoom is kept while the drop is handled, so the box keeps its layout size; the
            ' cleanup at L0 sets Zoom again.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox3, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox3, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox3.Image.Save(strPath0 & "Image03.png")
                        PictureBox3.Image.Dispose()
                        PictureBox3.Image = Nothing
                        PictureBox3.Image = CreateImage(strPath0 & "Image03.png")
                        ImageFileName(3) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image03.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_DragEnter, for box 3.
    ''' </summary>
    Private Sub PictureBox3_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox3.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Raised on the source box during its drag. When a move reaches the Drop action, it empties
    ''' the source box before the target's DragDrop runs, which is what lets CheckPic there find the
    ''' source's name. Only the reference is cleared; the bitmap is not disposed while the drop is
    ''' still being delivered. The test looks only at the action, so a release that is not cancelled
    ''' empties the box wherever it lands. The console line only traces each action.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from box 2, as PictureBox1_MouseDown does for box 1.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown

        If Not PictureBox2.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_MouseMove: starts the drag from box 2 and afterwards picks up any name
    ''' its emptied box left behind.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Empties box 2 when a drag starting from it reaches the Drop action, as
    ''' PictureBox1_QueryContinueDrag does for box 1.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox2.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arms a move from box 3 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown

        If Not PictureBox3.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 3.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Empties box 3 on the Drop action of a move that started in it, so the target's CheckPic can
    ''' take over its name.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox3.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as PictureBox1_DragDrop, for slot 4 and Image04.png. Here Zoom is set
    ''' again only for moves.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox4
            If intMove = 1 Then
                .SizeMode = PictureBoxSizeMode.Zoom
                SChangeImage(PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox4, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox4.Image.Save(strPath0 & "Image04.png")
                        PictureBox4.Image.Dispose()
                        PictureBox4.Image = Nothing
                        PictureBox4.Image = CreateImage(strPath0 & "Image04.png")
                        ImageFileName(4) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image04.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_DragEnter, for box 4.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Empties box 4 on the Drop action of a move that started in it.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox4.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from box 4 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown

        If Not PictureBox4.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 4.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Same steps as PictureBox1_DragDrop, for slot 5 and Image05.png. Zoom is also set before the
    ''' drop is handled.
    ''' </summary>
    Private Sub PictureBox5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox5.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox5
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox5, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(5) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox5, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox5.Image.Save(strPath0 & "Image05.png")
                        PictureBox5.Image.Dispose()
                        PictureBox5.Image = Nothing
                        PictureBox5.Image = CreateImage(strPath0 & "Image05.png")
                        ImageFileName(5) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With
L0:
1000:
        PictureBox5.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image05.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_DragEnter, for box 5.
    ''' </summary>
    Private Sub PictureBox5_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox5.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Empties box 5 on the Drop action of a move that started in it.
    ''' </summary>
    Private Sub PictureBox5_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox5.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from box 5 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown

        If Not PictureBox5.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 5.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox5.DoDragDrop(PictureBox5.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Same steps as PictureBox1_DragDrop, for slot 6 and Image06.png, with Zoom also set first.
    ''' </summary>
    Private Sub PictureBox6_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox6.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox6
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox6, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(6) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox6, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox6.Image.Save(strPath0 & "Image06.png")
                        PictureBox6.Image.Dispose()
                        PictureBox6.Image = Nothing
                        PictureBox6.Image = CreateImage(strPath0 & "Image06.png")
                        ImageFileName(6) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image06.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_DragEnter, for box 6.
    ''' </summary>
    Private Sub PictureBox6_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox6.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Empties box 6 on the Drop action of a move that started in it.
    ''' </summary>
    Private Sub PictureBox6_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox6.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox6.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from box 6 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown

        If Not PictureBox6.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 6.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox6.DoDragDrop(PictureBox6.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Fills each empty slot 1–10 with the placeholder c00000.png, so the name list has a non-empty
    ''' line for every box. Save_Button calls it just before writing and turns the placeholders back
    ''' into "" right afterwards, and Open_Button maps them to "" when reading, so they stay in
    ''' memory only while a save is running.
    ''' </summary>
    Public Sub PictureNameCheck()
        If ImageFileName(1) = "" Then
            ImageFileName(1) = "c00000.png"
        End If
        If ImageFileName(2) = "" Then
            ImageFileName(2) = "c00000.png"
        End If
        If ImageFileName(3) = "" Then
            ImageFileName(3) = "c00000.png"
        End If
        If ImageFileName(4) = "" Then
            ImageFileName(4) = "c00000.png"
        End If
        If ImageFileName(5) = "" Then
            ImageFileName(5) = "c00000.png"
        End If
        If ImageFileName(6) = "" Then
            ImageFileName(6) = "c00000.png"
        End If
        If ImageFileName(7) = "" Then
            ImageFileName(7) = "c00000.png"
        End If
        If ImageFileName(8) = "" Then
            ImageFileName(8) = "c00000.png"
        End If
        If ImageFileName(9) = "" Then
            ImageFileName(9) = "c00000.png"
        End If
        If ImageFileName(10) = "" Then
            ImageFileName(10) = "c00000.png"
        End If
    End Sub
    ''' <summary>
    ''' Saves the card. The name chosen for the .ccc file becomes the card name. Each filled box is
    ''' saved as ImageNN.png in ccpic\&lt;name&gt;\, and the names are written to &lt;name&gt;.txt
    ''' in that folder. The .ccc file itself receives only the picture folder path.
    ''' </summary>
    Private Sub Save_Button_Click(sender As Object, e As EventArgs) Handles Save_Button.Click
        Dim cdiag As New SaveFileDialog()
        cdiag.Title = "コミュニケーションカードの保存"
        cdiag.InitialDirectory = strPathMain & "cc\"
        cdiag.FileName = ""
        cdiag.Filter = "カード ファイル|*.ccc"
        cdiag.FilterIndex = 2
        cdiag.RestoreDirectory = True
        ' Makes the dialog ask before replacing an existing .ccc file. The property is tested
        ' again below as the trigger for emptying the picture folder, and because it is True here,
        ' that emptying happens on every save.
        cdiag.OverwritePrompt = True
        ' On Cancel the method returns before any folder or file is touched.
        If cdiag.ShowDialog() = DialogResult.Cancel Then
            Return
        End If
        cdiag.Dispose()
        filename0 = cdiag.FileName.Replace(".ccc", "")

        ' Cuts the folder off the chosen path. For C:\weldatec-mimenix\cc\walk, LastIndexOf gives 22
        ' (0-based). Mid counts from 1, so adding 2 starts at the "w" and yields walk. With no
        ' backslash, −1 + 2 = 1 and Mid returns the whole string.
        Dim filename0Len As Integer = filename0.LastIndexOf("\") + 2
        filename00 = Mid(filename0, filename0Len)
        ' The picture folder always sits under ccpic\ in the main folder, wherever the .ccc file
        ' was saved; only the shared name links the two.
        strPass = strPathMain & "ccpic\" & filename00 & "\"
        Directory.CreateDirectory(strPass)
        If cdiag.OverwritePrompt Then
            ' Deletes every file directly in the folder, including the previous name list, so
            ' pictures from an earlier save under the same name do not carry over.
            Dim files As String() = Directory.GetFiles(strPass)
            For Each f As String In files
                File.Delete(f)
            Next
        End If


        'Imageの保存
        If Not PictureBox1.Image Is Nothing Then
            ' Box N is always written as ImageNN.png with a two-digit number, the names that
            ' Open_Button looks for.
            PictureBox1.Image.Save(strPass & "Image01.png")
        Else
            ' An empty box leaves no file behind, so Open_Button leaves that box empty too.
            boolFile_Exists = File.Exists(strPass & "Image01.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image01.png")
            End If
        End If
        If Not PictureBox2.Image Is Nothing Then
            PictureBox2.Image.Save(strPass & "Image02.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image02.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image02.png")
            End If
        End If
        If Not PictureBox3.Image Is Nothing Then
            PictureBox3.Image.Save(strPass & "Image03.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image03.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image03.png")
            End If
        End If
        If Not PictureBox4.Image Is Nothing Then
            PictureBox4.Image.Save(strPass & "Image04.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image04.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image04.png")
            End If
        End If
        If Not PictureBox5.Image Is Nothing Then
            PictureBox5.Image.Save(strPass & "Image05.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image05.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image05.png")
            End If
        End If
        If Not PictureBox6.Image Is Nothing Then
            PictureBox6.Image.Save(strPass & "Image06.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image06.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image06.png")
            End If
        End If
        If Not PictureBox7.Image Is Nothing Then
            PictureBox7.Image.Save(strPass & "Image07.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image07.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image07.png")
            End If
        End If
        If Not PictureBox8.Image Is Nothing Then
            PictureBox8.Image.Save(strPass & "Image08.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image08.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image08.png")
            End If
        End If
        If Not PictureBox9.Image Is Nothing Then
            PictureBox9.Image.Save(strPass & "Image09.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image09.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image09.png")
            End If
        End If
        If Not PictureBox10.Image Is Nothing Then
            PictureBox10.Image.Save(strPass & "Image10.png")
        Else
            boolFile_Exists = File.Exists(strPass & "Image10.png")
            If boolFile_Exists Then
                My.Computer.FileSystem.DeleteFile(strPass & "Image10.png")
            End If
        End If
        ' The card file holds only the picture folder path, in Shift-JIS. Open_Button does not
        ' read it; it rebuilds the same path from the file name.
        File.WriteAllText(filename0 & ".ccc", strPass, System.Text.Encoding.GetEncoding("Shift-JIS"))

        'ファイル名
        strPicFileName = strPathMain & "ccpic\" & filename00 & "\" & filename00 & ".txt"

        Dim objSW As New StreamWriter(strPicFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' Run before the lines are built, so no line of the list is empty.
        PictureNameCheck()

        Dim A(2) As String
        A(1) = "c00000.png" _
              + ControlChars.NewLine + ImageFileName(1) _
              + ControlChars.NewLine + ImageFileName(2) _
              + ControlChars.NewLine + ImageFileName(3) _
              + ControlChars.NewLine + ImageFileName(4) _
              + ControlChars.NewLine + ImageFileName(5)
        A(2) = ImageFileName(6) _
                 + ControlChars.NewLine + ImageFileName(7) _
                 + ControlChars.NewLine + ImageFileName(8) _
                 + ControlChars.NewLine + ImageFileName(9) _
                 + ControlChars.NewLine + ImageFileName(10)

        objSW.Write(A(1) + ControlChars.NewLine + A(2))
        objSW.Close()
        ' Reverses PictureNameCheck, so empty slots are "" again in memory, the value CheckPic and
        ' the next save test for.
        For i1 As Integer = 1 To 10
            If ImageFileName(i1) = "c00000.png" Then
                ImageFileName(i1) = ""
            End If
        Next
        MessageBox.Show("保存しました", "コミュニケーションカード")

    End Sub
    Private Sub Close_Button_Click(sender As Object, e As EventArgs) Handles Close_Button.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Loads a picture as a new Bitmap that no longer depends on its file. Image.FromStream needs
    ''' its stream open for the life of the image, so the decoded image is copied into a fresh
    ''' Bitmap, and only then are the decoded image and the stream closed. The file can afterwards
    ''' be deleted or overwritten while the returned Bitmap is on screen, which the L0 steps and
    ''' repeated saves rely on.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim bmp As Image
        Dim fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
        Using img As Image = Image.FromStream(fs)
            bmp = New Bitmap(img)
        End Using
        fs.Close()
        Return bmp
    End Function

    ''' <summary>
    ''' Loads a card. The chosen .ccc file supplies only its name: the picture folder is
    ''' ccpic\&lt;name&gt;\ under the main folder, whatever folder the .ccc file was in. Each
    ''' ImageNN.png that exists fills its box, and &lt;name&gt;.txt restores the names.
    ''' </summary>
    Private Sub Open_Button_Click(sender As Object, e As EventArgs) Handles Open_Button.Click
        Dim cdiag As New OpenFileDialog
        cdiag.InitialDirectory = strPathMain & "cc\"
        cdiag.Filter = "カード ファイル|*.ccc"
        cdiag.FilterIndex = 2
        cdiag.Title = "保存したコミュニケーションカードの呼び出し"
        cdiag.RestoreDirectory = True

        If cdiag.ShowDialog() = DialogResult.Cancel Then
            Return
        End If
        Dim filename0 As String = cdiag.FileName.Replace(".ccc", "")
        Dim filename0Len As Integer = filename0.LastIndexOf("\") + 2
        Dim filename00 As String = Mid(filename0, filename0Len)

        ' Runs before the folder check, so a card whose folder is missing still leaves the form
        ' empty.
        ImageDelete()

        Dim strPass As String = strPathMain & "ccpic\" & filename00 & "\"
        If Directory.Exists(strPass) = False Then
            MsgBox("画像ファイルが見つかりません")
            Exit Sub
        End If
        ' A missing file leaves its box empty. CreateImage returns bitmaps not tied to their
        ' files, so a later save into this same folder can delete and rewrite them.
        If File.Exists(strPass & "Image01.png") = True Then
            With PictureBox1
                .Image = CreateImage(strPass & "Image01.png")
            End With
        End If
        If File.Exists(strPass & "Image02.png") = True Then
            With PictureBox2
                .Image = CreateImage(strPass & "Image02.png")
            End With
        End If
        If File.Exists(strPass & "Image03.png") = True Then
            With PictureBox3
                .Image = CreateImage(strPass & "Image03.png")
            End With
        End If
        If File.Exists(strPass & "Image04.png") = True Then
            With PictureBox4
                .Image = CreateImage(strPass & "Image04.png")
            End With
        End If
        If File.Exists(strPass & "Image05.png") = True Then
            With PictureBox5
                .Image = CreateImage(strPass & "Image05.png")
            End With
        End If
        If File.Exists(strPass & "Image06.png") = True Then
            With PictureBox6
                .Image = CreateImage(strPass & "Image06.png")
            End With
        End If
        If File.Exists(strPass & "Image07.png") = True Then
            With PictureBox7
                .Image = CreateImage(strPass & "Image07.png")
            End With
        End If
        If File.Exists(strPass & "Image08.png") = True Then
            With PictureBox8
                .Image = CreateImage(strPass & "Image08.png")
            End With
        End If
        If File.Exists(strPass & "Image09.png") = True Then
            With PictureBox9
                .Image = CreateImage(strPass & "Image09.png")
            End With
        End If
        If File.Exists(strPass & "Image10.png") = True Then
            With PictureBox10
                .Image = CreateImage(strPass & "Image10.png")
            End With
        End If
        ' Expects the 11-line list that Save_Button writes.
        Dim strPicFileName As String = strPass & filename00 & ".txt"

        Dim objSR As New StreamReader(strPicFileName, System.Text.Encoding.Default)

        Dim strLine As String
        ' The header line is discarded, so the second line lands in slot 1.
        strLine = objSR.ReadLine()
        For i1 As Integer = 1 To 10
            ' At the end of the file ReadLine returns Nothing, so a short list leaves the
            ' remaining slots as Nothing, which VB string comparison treats as equal to "".
            ImageFileName(i1) = objSR.ReadLine()
            If ImageFileName(i1) = "c00000.png" Then
                ImageFileName(i1) = ""
            End If
        Next
        objSR.Close()
    End Sub

    ''' <summary>
    ''' Prints the card through PrintDocument1 after the print dialog; the printer chosen there
    ''' applies to that document. intPDF and intFrame keep whatever PDF_Button last set, so after a
    ''' PDF made with cut lines this print is also framed and offset.
    ''' </summary>
    Private Sub Print_Button_Click(sender As Object, e As EventArgs) Handles Print_Button.Click
        Dim docToPrint As PrintDocument = PrintDocument1

        Dim printDialog1 As New PrintDialog()
        printDialog1.Document = docToPrint

        Dim result As DialogResult = printDialog1.ShowDialog()

        If result = DialogResult.OK Then
            ' Print raises PrintPage. PrintPage leaves HasMorePages False, so one page is printed.
            docToPrint.Print()
        End If
    End Sub

    ''' <summary>
    ''' Draws all ten pictures on one page in two columns and five rows. Odd-numbered boxes go in
    ''' the left column at startX and even-numbered boxes in the right column at miniX. The pairs
    ''' 1–2, 3–4 and so on up to 9–10 fill rows spaced nextY apart, starting at startY. Each picture
    ''' is scaled from its box's size, so the page keeps the on-screen proportions, and an empty box
    ''' leaves a blank cell.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim plusX As Single
        Dim plusY As Single
        ' Positions are in the page's default units, hundredths of an inch.
        Const startX As Single = 37
        Const startY As Single = 29
        Const miniX As Single = 398

        Dim nextX As Single
        ' Row pitch. Row k (0–4) starts at startY + nextY × k; for example, boxes 7 and 8 start at
        ' 29 + 216 × 3 = 677.
        Const nextY As Single = 216

        Dim nowPageX As Single
        Dim nowPageY As Single
        Const nowPicX As Single = 2.05
        Const nowPicY As Single = 2.0375

        Dim printPicX As Single
        Dim printPicY As Single
        ' Every picture takes PictureBox1's size. Example: a box 170 wide prints 348.5 wide, so
        ' the left cell ends at 37 + 348.5 = 385.5, just short of the right column at 398; a box
        ' 100 high prints 203.75 high, within the 216 pitch.
        printPicX = PictureBox1.Width * nowPicX
        printPicY = PictureBox1.Height * nowPicY

        ' The offsets are added only in the framed branches below. Unframed pictures always use
        ' the plain positions, because plusX and plusY are otherwise not used.
        If intPDF = 1 Then
            plusX = 15
            plusY = 20
        End If

        Dim bmp1 As Image = PictureBox1.Image
        If bmp1 IsNot Nothing Then
            ' The dashed rectangle is drawn at the picture's own position. Its width and height
            ' are one unit smaller, so the right and bottom edges fall on the picture's last
            ' column and row instead of just outside it.
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                ' Example for box 1 in a framed PDF: drawn at (37 + 15, 29 + 20) = (52, 49).
                e.Graphics.DrawImage(bmp1, startX + plusX, startY + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, startX + plusX, startY + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp1, startX, startY, printPicX, printPicY)
            End If
        End If
        Dim bmp2 As Image = PictureBox2.Image
        If bmp2 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp2, miniX + plusX, startY + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, miniX + plusX, startY + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp2, miniX, startY, printPicX, printPicY)
            End If
        End If

        ' Box 3 starts the second row, one nextY lower than box 1: y = 29 + 216 = 245.
        Dim bmp3 As Image = PictureBox3.Image
        If bmp3 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp3, startX + plusX, startY + nextY + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, startX + plusX, startY + nextY + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp3, startX, startY + nextY, printPicX, printPicY)
            End If
        End If

        Dim bmp4 As Image = PictureBox4.Image
        If bmp4 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp4, miniX + plusX, startY + nextY + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, miniX + plusX, startY + nextY + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp4, miniX, startY + nextY, printPicX, printPicY)
            End If
        End If

        Dim bmp5 As Image = PictureBox5.Image
        If bmp5 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp5, startX + plusX, startY + nextY * 2 + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, startX + plusX, startY + nextY * 2 + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp5, startX, startY + nextY * 2, printPicX, printPicY)
            End If
        End If

        Dim bmp6 As Image = PictureBox6.Image
        If bmp6 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp6, miniX + plusX, startY + nextY * 2 + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, miniX + plusX, startY + nextY * 2 + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp6, miniX, startY + nextY * 2, printPicX, printPicY)
            End If
        End If

        Dim bmp7 As Image = PictureBox7.Image
        If bmp7 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp7, startX + plusX, startY + nextY * 3 + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, startX + plusX, startY + nextY * 3 + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp7, startX, startY + nextY * 3, printPicX, printPicY)
            End If
        End If

        Dim bmp8 As Image = PictureBox8.Image
        If bmp8 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp8, miniX + plusX, startY + nextY * 3 + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, miniX + plusX, startY + nextY * 3 + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp8, miniX, startY + nextY * 3, printPicX, printPicY)
            End If
        End If

        Dim bmp9 As Image = PictureBox9.Image
        If bmp9 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp9, startX + plusX, startY + nextY * 4 + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, startX + plusX, startY + nextY * 4 + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp9, startX, startY + nextY * 4, printPicX, printPicY)
            End If
        End If

        ' Box 10 takes the right column of the last row: y = 29 + 216 × 4 = 893, or 913 in a
        ' framed PDF.
        Dim bmp10 As Image = PictureBox10.Image
        If bmp10 IsNot Nothing Then
            If intFrame = 1 Then
                Dim dashPen As Pen = New Pen(Color.Black, 1)
                dashPen.DashStyle = Drawing2D.DashStyle.Dash
                e.Graphics.DrawImage(bmp10, miniX + plusX, startY + nextY * 4 + plusY, printPicX, printPicY)
                e.Graphics.DrawRectangle(dashPen, miniX + plusX, startY + nextY * 4 + plusY, printPicX - 1, printPicY - 1)
            Else
                e.Graphics.DrawImage(bmp10, miniX, startY + nextY * 4, printPicX, printPicY)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same steps as PictureBox1_DragDrop, for slot 7 and Image07.png, with Zoom also set first.
    ''' </summary>
    Private Sub PictureBox7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox7
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox7, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(7) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox7, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox7.Image.Save(strPath0 & "Image07.png")
                        PictureBox7.Image.Dispose()
                        PictureBox7.Image = Nothing
                        PictureBox7.Image = CreateImage(strPath0 & "Image07.png")
                        ImageFileName(7) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image07.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as PictureBox1_DragDrop, for slot 8 and Image08.png, with Zoom also set first.
    ''' </summary>
    Private Sub PictureBox8_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox8.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox8
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox8, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(8) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox8, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox8.Image.Save(strPath0 & "Image08.png")
                        PictureBox8.Image.Dispose()
                        PictureBox8.Image = Nothing
                        PictureBox8.Image = CreateImage(strPath0 & "Image08.png")
                        ImageFileName(8) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox8.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image08.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as PictureBox1_DragDrop, for slot 9 and Image09.png, with Zoom also set first.
    ''' </summary>
    Private Sub PictureBox9_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox9.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox9
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox9, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(9) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox9, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox9.Image.Save(strPath0 & "Image09.png")
                        PictureBox9.Image.Dispose()
                        PictureBox9.Image = Nothing
                        PictureBox9.Image = CreateImage(strPath0 & "Image09.png")
                        ImageFileName(9) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox9.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image09.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as PictureBox1_DragDrop, for slot 10 and Image10.png, with Zoom also set first.
    ''' </summary>
    Private Sub PictureBox10_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox10.DragDrop
        On Error GoTo L0
        Dim dropFiles() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox10
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox10, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(10) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        SChangeImage(PictureBox10, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox10.Image.Save(strPath0 & "Image10.png")
                        PictureBox10.Image.Dispose()
                        PictureBox10.Image = Nothing
                        PictureBox10.Image = CreateImage(strPath0 & "Image10.png")
                        ImageFileName(10) = Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With

L0:
1000:
        PictureBox10.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image10.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Same as PictureBox1_DragEnter, for box 7.
    ''' </summary>
    Private Sub PictureBox7_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Same as PictureBox1_DragEnter, for box 8.
    ''' </summary>
    Private Sub PictureBox8_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox8.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Same as PictureBox1_DragEnter, for box 9.
    ''' </summary>
    Private Sub PictureBox9_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox9.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Same as PictureBox1_DragEnter, for box 10.
    ''' </summary>
    Private Sub PictureBox10_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox10.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)

        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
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
    ''' Empties box 7 on the Drop action of a move that started in it.
    ''' </summary>
    Private Sub PictureBox7_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox7.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties box 8 on the Drop action of a move that started in it.
    ''' </summary>
    Private Sub PictureBox8_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox8.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox8.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties box 9 on the Drop action of a move that started in it.
    ''' </summary>
    Private Sub PictureBox9_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox9.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox9.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties box 10 on the Drop action of a move that started in it.
    ''' </summary>
    Private Sub PictureBox10_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox10.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then
                PictureBox10.Image = Nothing

            End If
        End If
    End Sub
    ''' <summary>
    ''' Arms a move from box 7 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown

        If Not PictureBox7.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from box 8 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseDown

        If Not PictureBox8.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    ''' <summary>
    ''' Arms a move from box 9 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseDown

        If Not PictureBox9.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    ''' <summary>
    ''' Arms a move from box 10 only when it holds a picture.
    ''' </summary>
    Private Sub PictureBox10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseDown

        If Not PictureBox10.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 7.
    ''' </summary>
    Private Sub PictureBox7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox7.DoDragDrop(PictureBox7.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 8.
    ''' </summary>
    Private Sub PictureBox8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox8.DoDragDrop(PictureBox8.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 9.
    ''' </summary>
    Private Sub PictureBox9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox9.DoDragDrop(PictureBox9.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_MouseMove, for drags that start in box 10.
    ''' </summary>
    Private Sub PictureBox10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseMove
        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown = True Then
            PictureBox10.DoDragDrop(PictureBox10.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Clears the card in memory only; saved folders and files are left as they are.
    ''' </summary>
    Private Sub New_Button_Click(sender As Object, e As EventArgs) Handles New_Button.Click
        ImageDelete()
    End Sub

    ''' <summary>
    ''' Shows the first illustration page in the web view, the page that pictures are dragged from
    ''' onto the boxes. Navigate, Reload and Navigate run one after another on the same address.
    ''' CoreWebView2 is Nothing until InitializeAsync has completed, so these buttons need that
    ''' first.
    ''' </summary>
    Private Sub Illust_Button1_Click(sender As Object, e As EventArgs) Handles Illust_Button1.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust01.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust01.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 2.
    ''' </summary>
    Private Sub Illust_Button2_Click(sender As Object, e As EventArgs) Handles Illust_Button2.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust02.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust02.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 3.
    ''' </summary>
    Private Sub Illust_Button3_Click(sender As Object, e As EventArgs) Handles Illust_Button3.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust03.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust03.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 4.
    ''' </summary>
    Private Sub Illust_Button4_Click(sender As Object, e As EventArgs) Handles Illust_Button4.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust04.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust04.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 5.
    ''' </summary>
    Private Sub Illust_Button5_Click(sender As Object, e As EventArgs) Handles Illust_Button5.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust05.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust05.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 6.
    ''' </summary>
    Private Sub Illust_Button6_Click(sender As Object, e As EventArgs) Handles Illust_Button6.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust06.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust06.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 7.
    ''' </summary>
    Private Sub Illust_Button7_Click(sender As Object, e As EventArgs) Handles Illust_Button7.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust07.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust07.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 8.
    ''' </summary>
    Private Sub Illust_Button8_Click(sender As Object, e As EventArgs) Handles Illust_Button8.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust08.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust08.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 9.
    ''' </summary>
    Private Sub Illust_Button9_Click(sender As Object, e As EventArgs) Handles Illust_Button9.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust09.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust09.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 10.
    ''' </summary>
    Private Sub Illust_Button10_Click(sender As Object, e As EventArgs) Handles Illust_Button10.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust10.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust10.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 11.
    ''' </summary>
    Private Sub Illust_Button11_Click(sender As Object, e As EventArgs) Handles Illust_Button11.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust11.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust11.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 12.
    ''' </summary>
    Private Sub Illust_Button12_Click(sender As Object, e As EventArgs) Handles Illust_Button12.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust12.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust12.htm")
    End Sub

    ''' <summary>
    ''' Same as Illust_Button1_Click, for page 13.
    ''' </summary>
    Private Sub Illust_Button13_Click(sender As Object, e As EventArgs) Handles Illust_Button13.Click
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust13.htm")
        WebView21.CoreWebView2.Reload()
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust13.htm")
    End Sub

    ''' <summary>
    ''' Shows Form4's default instance without waiting for it; this form keeps running.
    ''' </summary>
    Private Sub Upload_Button_Click(sender As Object, e As EventArgs) Handles Upload_Button.Click
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Prints the card to a PDF file through the Windows "Microsoft Print to PDF" printer. It sets
    ''' intPDF, asks about cut lines, asks for the file name, checks that the printer is installed,
    ''' then prints through PrintDocument1_PrintPage with the output sent to the chosen file. intPDF
    ''' and intFrame stay as set after it returns.
    ''' </summary>
    Private Sub PDF_Button_Click(sender As Object, e As EventArgs) Handles PDF_Button.Click
        intPDF = 1
        If intPDF = 1 Then
            Dim result As DialogResult
            Beep()
            result = MessageBox.Show("切り取り線を付けますか", "確認メッセージ", MessageBoxButtons.YesNo)
            ' Yes turns on the dashed cut lines and the 15/20 offsets in PrintPage; No prints the
            ' pictures plain at the base positions.
            If result = DialogResult.Yes Then 'OKボタンが押されたときは
                intFrame = 1
            ElseIf result = DialogResult.No Then 'Noボタンが押されたときは
                intFrame = 0
            End If
        End If

        Dim fileName As String
        Dim folderName As String
        Using dlg As New SaveFileDialog()
            With dlg
                .Title = "名前を付けてＰＤＦファイルを保存"
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                .Filter = "ＰＤＦファイル|*.pdf"
            End With

            ' On Cancel, fileName stays Nothing, which the check further down treats as "".
            If dlg.ShowDialog() = DialogResult.OK Then
                fileName = dlg.FileName
                ' This is the dialog's starting folder, not the folder the user picked. fileName
                ' is already a full path, so Path.Combine below returns it unchanged.
                folderName = dlg.InitialDirectory

            End If
        End Using

        Dim docToPrint As PrintDocument = PrintDocument1
        PrintPreviewDialog1.Document = PrintDocument1
        Dim strPrint As String = "Microsoft Print to PDF"
        Dim bIsInstalled As Boolean
        ' Names are compared exactly, and the loop stops at the first match.
        For Each item As Object In PrinterSettings.InstalledPrinters
            If item = strPrint Then
                bIsInstalled = True
                Exit For
            End If
        Next
        ' The printer check comes before the cancel check, so when the printer is missing the
        ' failure message appears even if the dialog was cancelled.
        If bIsInstalled = True Then
            If fileName = "" Then
                Exit Sub
            End If
            ' Selecting the PDF printer and setting PrintToFile with PrintFileName sends the
            ' output to the chosen path.
            docToPrint.PrinterSettings.PrinterName = strPrint
            docToPrint.PrinterSettings.PrintToFile = True
            docToPrint.PrinterSettings.PrintFileName = System.IO.Path.Combine(folderName, fileName)
            docToPrint.Print()

            MessageBox.Show("ＰＤＦファイルを作成しました", "コミュニケーションカード")
        Else
            MessageBox.Show("ＰＤＦファイルを作成できません", "コミュニケーションカード")
            Exit Sub
        End If

        ' Sets the shared PrintDocument1 back to the default printer with no file output, so a
        ' later Print_Button print is not sent to the PDF file. Both early exits skip this.
        docToPrint.PrinterSettings.PrinterName = ""
        docToPrint.PrinterSettings.PrintToFile = False
    End Sub
    ''' <summary>
    ''' The environment is created with its own user data folder and passed to
    ''' EnsureCoreWebView2Async before CoreWebView2 is used. Browser data goes to C:\cardapp2,
    ''' apart from the card files under C:\weldatec-mimenix.
    ''' </summary>
    Private Async Sub InitializeAsync()
        Dim userDataFolder As String = "C:\cardapp2"
        Dim webEnv As CoreWebView2Environment = Await CoreWebView2Environment.CreateAsync(Nothing, userDataFolder, Nothing)
        ' After this completes, WebView21.CoreWebView2 is no longer Nothing and the Illust buttons
        ' can navigate.
        Await WebView21.EnsureCoreWebView2Async(webEnv)
        ' Opens the first illustration page, the same one Illust_Button1 shows.
        WebView21.CoreWebView2.Navigate("https://illust.example/img_dl/illust01.htm")
    End Sub
End Class
