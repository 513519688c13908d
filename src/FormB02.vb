' Builds a one-page print layout from five image slots, a title image and user-chosen background
' colours. When a drag enters a slot, the clipboard text is used as a file name and that file is
' downloaded into a temporary file. The slot's DragDrop handler then loads the file, saves it
' under a per-slot name and reloads it through CreateImage so no file lock remains, and records
' the clipboard text in ImageFileName. A drag that starts on a filled slot takes a move path
' instead: intMove, QueryContinueDrag and CheckPic carry both the bitmap and its recorded name to
' the target slot. The colour swatches store "r,g,b" strings in strRGB, and PrintPage parses them
' to fill each tile. Start must run before any drop because it sets strPath0; the Load handler
' calls Start and then ImageDelete.
Imports System.IO
Imports System.Net

Public Class FormB02
    ''' <summary>
    ''' Is 1 from a MouseDown on a filled slot until the next MouseMove resets it; at 0, DragEnter
    ''' and DragDrop treat the drag as coming from outside and use the downloaded file.
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' MouseMove returns early when this is 1. Every assignment in this form sets it to 0.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' Full download address built by GetimgFileName. A download-path drop clears it.
    ''' </summary>
    Dim wvFaleName As String
    ''' <summary>
    ''' Set by MouseDown on a filled slot. The next MouseMove consumes it and clears it, so each
    ''' press starts at most one drag.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' GetimgFileName sets this to 1 on every DragEnter. A drop that loads the downloaded file sets
    ''' it back to 0.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Path of the downloaded temporary file, pic.png inside strPath0.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' Temporary folder path ending in a backslash, so file names can be appended directly.
    ''' </summary>
    Dim strPath0 As String
    ''' <summary>
    ''' Per-slot file that the cleanup after each drop deletes. It is shared, so only the handler
    ''' that is running uses it.
    ''' </summary>
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Colours as "r,g,b" text. Index 0 is the page background; each other index N is set by swatch
    ''' PictureBox(N+10) and read by PrintPage for slot N's frame, or, for index 2, for the wide
    ''' tile.
    ''' </summary>
    Public strRGB(10) As String
    ''' <summary>
    ''' Slot N stores the name of the image in PictureBoxN. Index 0 is scratch space that CheckPic
    ''' uses to carry a name from the source slot of a move to its target.
    ''' </summary>
    Public ImageFileName(10) As String
    ''' <summary>
    ''' The image is copied into a new Bitmap before the source image and stream are closed. The
    ''' returned image therefore holds no lock on the file, which lets the drop handlers delete the
    ''' file straight afterwards.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As System.IO.FileStream = _
           New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        ' The copy must be made while the stream is still open, because an image read with
        ' FromStream needs its stream for as long as it lives.
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function

    ''' <summary>
    ''' Empties all five slots, disposing their images, and resets names and colours. Because the
    ''' loop sets every entry to grey, indices 5 and 6, which Start set to white, also end up grey
    ''' after Load.
    ''' </summary>
    Public Sub ImageDelete()
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If

        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose()
            PictureBox4.Image = Nothing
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
        For i As Integer = 0 To 9
            ImageFileName(i) = ""
            strRGB(i) = "210,210,210"
        Next
        strRGB(0) = "255,255,255"

        intMove = 0
        intDelete = 0
        ' Leaves intDrag at 1, so the first drop from outside takes the download path.
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Every slot's DragEnter calls this. The clipboard text is appended to a fixed base address as
    ''' the file name, and the file is downloaded into pic.png in the temporary folder before this
    ''' returns.
    ''' </summary>
    Public Sub GetimgFileName()
        intDrag = 1
        ' The clipboard text is appended unchanged. New Uri throws if the combined string is not
        ' an absolute URI, and only a WebException from the download is caught.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText
        strFilePic = strPath0 & "pic.png"

        Dim web As WebClient = Nothing
        Dim targetUri As Uri = New Uri(wvFaleName)
        web = New WebClient()
        Try
            ' A failed download is swallowed. The drop that follows then loads whatever pic.png
            ' holds at that moment, or goes to its error label if the file does not exist.
            web.DownloadFile(targetUri, strFilePic)
        Catch ex As WebException
        End Try
        web.Dispose()

    End Sub

    ''' <summary>
    ''' This uses fixed folders under C:\weldatec-mimenix. The cbpic\temporary and cbpic\b02
    ''' folders must exist, or the saves and copies below throw.
    ''' </summary>
    Public Sub Start()
        ' Places the form at fixed screen coordinates.
        Me.Left = 600
        Me.Top = 10

        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"

        PictureBox1.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox7.AllowDrop = True
        PictureBox8.AllowDrop = True
        PictureBox9.AllowDrop = True

        ' Integer & String concatenation gives the text "255,255,255", the same format the colour
        ' dialogs produce and PrintPage parses.
        strRGB(0) = 255 & "," & 255 & "," & 255
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210

        strRGB(5) = 255 & "," & 255 & "," & 255
        strRGB(6) = 255 & "," & 255 & "," & 255
        strRGB(7) = 210 & "," & 210 & "," & 210
        strRGB(8) = 210 & "," & 210 & "," & 210
        strRGB(9) = 210 & "," & 210 & "," & 210

        ' Page and title backgrounds start white, matching strRGB(0).
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc01.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)

        ' The swatches start grey, matching the grey strRGB defaults. Each swatch PictureBox(N+10)
        ' edits strRGB(N).
        PictureBox11.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox13.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox14.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox17.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox18.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox19.BackColor = Color.FromArgb(210, 210, 210)

        Form2.strKubun = "new"
        'タイトル作成
        FormBc01.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc01.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' The title rich text box is rendered to PNG and also saved as RTF. Both files are then
        ' copied over the TextTitle names; PrintPage loads TextTitle.png.
        FormBc01.SaveControlImage(FormBc01.RichTextBox1, "c:\weldatec-mimenix\cbpic\b02\TextTitle0.png")
        FormBc01.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b02\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b02\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b02\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b02\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b02\TextTitle.png", True)
    End Sub

    ''' <summary>
    ''' Finds a slot whose name is recorded but whose image is gone, which is the state
    ''' QueryContinueDrag leaves the source of a move in. It moves that name into slot 0 and clears
    ''' the source. Example: dragging from slot 4 to slot 8 with ImageFileName(4)="a.png" gives
    ''' ImageFileName(0)="a.png" and ImageFileName(4)="". The target slot still holds its new image,
    ''' so it does not match.
    ''' </summary>
    Public Sub CheckPic()

        ' Clearing slot 0 first lets callers test it for "" to learn whether a source was found.
        ImageFileName(0) = ""

        ' The checks run in order, so if several slots matched, the last one would win.
        If ImageFileName(1) <> "" And PictureBox1.Image Is Nothing Then
            ImageFileName(0) = ImageFileName(1)
            ImageFileName(1) = ""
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

    End Sub
    ''' <summary>
    ''' Sets the new image before disposing the old one, so the box never shows a disposed image.
    ''' Passing Nothing simply empties the slot.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            Dim oldImage As Image = .Image
            If oldImage IsNot Nothing Then
                .Image = newImage
                oldImage.Dispose()
                oldImage = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub
    Private Sub FormB02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the title text before Start renders it to the title files.
        FormBc01.RichTextBox1.Text = ""
        FormBc01.RichTextBox1.Text = Nothing

        ' Start runs first to set the paths and swatch colours. ImageDelete then empties the slots
        ' and resets strRGB.
        Start()
        ImageDelete()
    End Sub
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        ' Opens FormBc01, whose RichTextBox1 Start renders into the title image.
        FormBc01.Show()
    End Sub
    ''' <summary>
    ''' Handles a drop on slot 1, either a move from another slot or a file downloaded on DragEnter.
    ''' The other four slots repeat this handler with their own index and file name.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop

        Dim filePath() As String

        ' Any error skips to the cleanup label, so the zoom mode and the temporary file deletion
        ' still happen.
        On Error GoTo 1000
        filePath = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        With PictureBox1
            ' Move path: the bitmap comes from the source slot's DoDragDrop, and CheckPic supplies
            ' the source slot's recorded name.
            If intMove = 1 Then
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                ' The name is copied only if CheckPic found a source slot.
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If

            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' FromFile keeps pic.png locked. The image is saved as this slot's file,
                        ' disposed, and reloaded through CreateImage, so the slot ends up holding
                        ' an image with no file lock.
                        PictureBox1.Image = Image.FromFile(strFilePic)
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing

                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")
                        ' Records the same clipboard text that GetimgFileName used to build the
                        ' download address.
                        ImageFileName(1) = My.Computer.Clipboard.GetText
                    Else

                    End If
                End If
            End If

        End With

1000:

        ' Reached after both success and error, because the error label sits in the straight-line
        ' path.
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

        ' Differs from the saved name only in letter case, which names the same file on Windows.
        ' Deleting it works because CreateImage left no lock.
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Runs a download on every DragEnter, including drags that move images between slots.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        ' Copy is the default. The branches below narrow it according to where the drag started.
        e.Effect = DragDropEffects.Copy
        ' intMove is 0 for drags from outside the form and 1 for drags started on a filled slot.
        If intMove = 0 Then
            'エクスプローラーからドロップされた場合
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                'すべてコピーで許可
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None

            End If
            'ドラッグ元のコントロールからドロップされた場合
        ElseIf intMove = 1 Then
            ' A drag between slots carries the slot's image, so Bitmap data is present. Without
            ' it, the drop is refused.
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                '移動を許可
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the source slot while its own drag is in progress. The action is written to the
    ''' console each time.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Emptying the source slot on release is the signal CheckPic uses to find where a
            ' moved name came from.
            If intMove = 1 Then PictureBox1.Image = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Arms a drag only when the slot holds an image, so empty slots cannot start a move.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    ''' <summary>
    ''' The first move after a press starts the drag. Any move also resets the flags, so later drags
    ''' from outside take the download path.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then Exit Sub
        If (MouseIsDown = True) Then

            ' DoDragDrop blocks until the drag ends, so the target's DragDrop has already run when
            ' the next line executes.
            PictureBox1.DoDragDrop(PictureBox1.Image,
                                  DragDropEffects.Copy Or
                                  DragDropEffects.Move)

            ' Clears the recorded name of a slot that was emptied but not refilled, for example
            ' after a drop outside any slot, and leaves it in slot 0.
            CheckPic()


        End If
        MouseIsDown = False

        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Same flow as slot 1, using index 4 and Image04.png. Zoom mode is also set before loading.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragDrop

        Dim filePath() As String

        On Error GoTo 1000
        filePath = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        With PictureBox4
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                SChangeImage(PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()

                If ImageFileName(0) <> "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If

            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        PictureBox4.Image = Image.FromFile(strFilePic)
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox4.Image.Save(strPath0 & "Image04.png")
                        PictureBox4.Image.Dispose()
                        PictureBox4.Image = Nothing

                        PictureBox4.Image = CreateImage(strPath0 & "Image04.png")
                        ImageFileName(4) = My.Computer.Clipboard.GetText
                    Else

                    End If
                End If
            End If
        End With

1000:

        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 & "image04.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub
    ''' <summary>
    ''' Same rules as slot 1's DragEnter, including the download on every entry.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            'エクスプローラーからドロップされた場合
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                'すべてコピーで許可
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None

            End If
            'ドラッグ元のコントロールからドロップされた場合
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                '移動を許可
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties slot 4 when a move that started here is released.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox4.Image = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Arms a drag from slot 4 only when it holds an image.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        If PictureBox4.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    ''' <summary>
    ''' Starts a drag from slot 4, then resets the shared flags as slot 1 does.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then Exit Sub
        If (MouseIsDown = True) Then

            PictureBox4.DoDragDrop(PictureBox4.Image,
                                  DragDropEffects.Copy Or
                                  DragDropEffects.Move)

            CheckPic()


        End If
        MouseIsDown = False

        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Same flow as slot 1, using index 7 and Image07.png.
    ''' </summary>
    Private Sub PictureBox7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragDrop

        Dim filePath() As String

        On Error GoTo 1000

        filePath = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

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
                        PictureBox7.Image = Image.FromFile(strFilePic)
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox7.Image.Save(strPath0 & "Image07.png")
                        PictureBox7.Image.Dispose()
                        PictureBox7.Image = Nothing

                        PictureBox7.Image = CreateImage(strPath0 & "Image07.png")
                        ImageFileName(7) = My.Computer.Clipboard.GetText
                    Else

                    End If
                End If
            End If

        End With

1000:

        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 & "image07.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub
    ''' <summary>
    ''' Same rules as slot 1's DragEnter.
    ''' </summary>
    Private Sub PictureBox7_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            'エクスプローラーからドロップされた場合
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                'すべてコピーで許可
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None

            End If
            'ドラッグ元のコントロールからドロップされた場合
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                '移動を許可
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties slot 7 when a move that started here is released.
    ''' </summary>
    Private Sub PictureBox7_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox7.Image = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Arms a drag from slot 7 only when it holds an image.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        If PictureBox7.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    ''' <summary>
    ''' Starts a drag from slot 7, then resets the shared flags.
    ''' </summary>
    Private Sub PictureBox7_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseMove
        If intDelete = 1 Then Exit Sub
        If (MouseIsDown = True) Then

            PictureBox7.DoDragDrop(PictureBox7.Image,
                                  DragDropEffects.Copy Or
                                  DragDropEffects.Move)

            CheckPic()


        End If
        MouseIsDown = False

        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Same flow as slot 1, using index 8 and Image08.png.
    ''' </summary>
    Private Sub PictureBox8_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox8.DragDrop

        Dim filePath() As String

        On Error GoTo 1000

        filePath = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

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
                        PictureBox8.Image = Image.FromFile(strFilePic)
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox8.Image.Save(strPath0 & "Image08.png")
                        PictureBox8.Image.Dispose()
                        PictureBox8.Image = Nothing

                        PictureBox8.Image = CreateImage(strPath0 & "Image08.png")
                        ImageFileName(8) = My.Computer.Clipboard.GetText
                    Else

                    End If
                End If
            End If

        End With

1000:

        PictureBox8.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 & "image08.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub


    ''' <summary>
    ''' Same rules as slot 1's DragEnter.
    ''' </summary>
    Private Sub PictureBox8_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox8.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            'エクスプローラーからドロップされた場合
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                'すべてコピーで許可
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None

            End If
            'ドラッグ元のコントロールからドロップされた場合
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                '移動を許可
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties slot 8 when a move that started here is released.
    ''' </summary>
    Private Sub PictureBox8_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox8.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox8.Image = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Arms a drag from slot 8 only when it holds an image.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown
        If PictureBox8.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    ''' <summary>
    ''' Starts a drag from slot 8, then resets the shared flags.
    ''' </summary>
    Private Sub PictureBox8_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove
        If intDelete = 1 Then Exit Sub
        If (MouseIsDown = True) Then

            PictureBox8.DoDragDrop(PictureBox8.Image,
                                  DragDropEffects.Copy Or
                                  DragDropEffects.Move)

            CheckPic()


        End If
        MouseIsDown = False

        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Same flow as slot 1, using index 9 and Image09.png.
    ''' </summary>
    Private Sub PictureBox9_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox9.DragDrop
        Dim filePath() As String

        On Error GoTo 1000

        filePath = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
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
                        PictureBox9.Image = Image.FromFile(strFilePic)
                        wvFaleName = Nothing
                        intDrag = 0
                        PictureBox9.Image.Save(strPath0 & "Image09.png")
                        PictureBox9.Image.Dispose()
                        PictureBox9.Image = Nothing

                        PictureBox9.Image = CreateImage(strPath0 & "Image09.png")
                        ImageFileName(9) = My.Computer.Clipboard.GetText
                    Else

                    End If
                End If
            End If

        End With

1000:

        PictureBox9.SizeMode = PictureBoxSizeMode.Zoom

        strPath00 = strPath0 & "image09.png"
        boolFile_Exists = File.Exists(strPath00)
        If boolFile_Exists Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub


    ''' <summary>
    ''' Same rules as slot 1's DragEnter.
    ''' </summary>
    Private Sub PictureBox9_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox9.DragEnter
        GetimgFileName()
        e.Data.GetDataPresent(DataFormats.FileDrop)
        e.Effect = DragDropEffects.Copy
        If intMove = 0 Then
            'エクスプローラーからドロップされた場合
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                'すべてコピーで許可
                e.Effect = DragDropEffects.Copy
            Else
                If intDrag = 0 Then e.Effect = DragDropEffects.None

            End If
            'ドラッグ元のコントロールからドロップされた場合
        ElseIf intMove = 1 Then
            If e.Data.GetDataPresent(DataFormats.Bitmap) = True Then
                '移動を許可
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties slot 9 when a move that started here is released.
    ''' </summary>
    Private Sub PictureBox9_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox9.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox9.Image = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Arms a drag from slot 9 only when it holds an image.
    ''' </summary>
    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown
        If PictureBox9.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    ''' <summary>
    ''' Starts a drag from slot 9, then resets the shared flags.
    ''' </summary>
    Private Sub PictureBox9_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseMove

        If intDelete = 1 Then Exit Sub
        If (MouseIsDown = True) Then

            PictureBox9.DoDragDrop(PictureBox9.Image,
                                  DragDropEffects.Copy Or
                                  DragDropEffects.Move)

            CheckPic()


        End If
        MouseIsDown = False

        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Draws one page on a three-column grid. Slot 1 is column 1 row 1, slot 4 is column 1 row 2,
    ''' and slots 7, 8 and 9 fill row 3. A wide tile holding PictureBox2's background image covers
    ''' columns 2 and 3 of rows 1 and 2. The title image goes above the grid and the credit line
    ''' below it.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Tile frame size. fromXY is the height of the wide tile.
        Dim fromX As Integer = 228
        Dim fromY As Integer = 228
        Dim fromXY As Integer = 477
        Dim senter As Single
        Dim dengen(2) As Integer
        Dim dengen1 As Integer
        Dim dengen2 As Integer
        Dim dengen3 As Integer

        ' A text of "1" shifts every column and the credit line right by 15 units.
        If Form2.TextBox_PDF.Text = "1" Then
            senter = 15
        Else
            senter = 0
        End If

        ' Columns are 250 apart, as are the rows. With the shift, column 1 starts at 43 + 15 = 58.
        Dim fromX1 As Single = 43 + senter
        Dim fromX2 As Single = 293 + senter
        Dim fromX3 As Single = 543 + senter
        Dim fromY1 As Single = 350.0
        Dim fromY2 As Single = 600.0
        Dim fromY3 As Single = 850.0

        Dim mag1 As Single = 2.1
        Dim mag2 As Single = 2.1

        ' The image size follows slot 1's on-screen size scaled by 2.1. The wide image is about
        ' 2.137 times as tall.
        Dim drawWidth As Single = PictureBox1.Width * mag1
        Dim drawHeight As Single = PictureBox1.Height * mag2
        Dim GdrawHeight As Single = PictureBox1.Height * mag2 * 2.137


        Dim myBrush As System.Drawing.SolidBrush
        Dim myBrush1 As System.Drawing.SolidBrush
        Dim myBrush2 As System.Drawing.SolidBrush
        Dim myBrush8 As System.Drawing.SolidBrush
        Dim myBrush9 As System.Drawing.SolidBrush


        ' Parses "r,g,b" with 1-based Mid. For "210,210,210": IndexOf=3, LastIndexOf=7 and length
        ' 11 give Mid(s,1,3), Mid(s,5,3) and Mid(s,9,3), each "210". A string without two commas
        ' makes a conversion throw, and the page is not finished.
        dengen(1) = strRGB(0).IndexOf(",")
        dengen(2) = strRGB(0).LastIndexOf(",")
        Dim l As Integer
        l = strRGB(0).Length
        dengen1 = CType(Mid(strRGB(0), 1, dengen(1)), Integer)
        dengen2 = CType(Mid(strRGB(0), dengen(1) + 2, dengen(2) - dengen(1) - 1), Integer)
        dengen3 = CType(Mid(strRGB(0), dengen(2) + 2, l - dengen(2) - 1), Integer)


        myBrush = New System.Drawing.SolidBrush(Color.FromArgb(dengen1, dengen2, dengen3))
        ' Fills the whole page with strRGB(0) before anything else is drawn on top.
        e.Graphics.FillRectangle(myBrush, 0, 0, 1500, 2150)
        myBrush.Dispose()

        ' Reads the title PNG that Start wrote. FromFile keeps the file open until vImg1 is
        ' disposed near the end.
        Dim vImg1 As Drawing.Image = Drawing.Image.FromFile("c:\weldatec-mimenix\cbpic\b02\TextTitle.png")
        ' The title sits 300 units above row 1, at y = 350 - 300 = 50.
        e.Graphics.DrawImage(vImg1, fromX1 - 10, fromY1 - 300, 724.0F, 250.0F)


        dengen(1) = strRGB(1).IndexOf(",")
        dengen(2) = strRGB(1).LastIndexOf(",")
        l = strRGB(1).Length
        dengen1 = CType(Mid(strRGB(1), 1, dengen(1)), Integer)
        dengen2 = CType(Mid(strRGB(1), dengen(1) + 2, dengen(2) - dengen(1) - 1), Integer)
        dengen3 = CType(Mid(strRGB(1), dengen(2) + 2, l - dengen(2) - 1), Integer)


        myBrush1 = New System.Drawing.SolidBrush(Color.FromArgb(dengen1, dengen2, dengen3))
        ' Each frame starts 10 units outside the image position, and the image itself is drawn 5
        ' units in.
        e.Graphics.FillRectangle(myBrush1, fromX1 - 10, fromY1 - 10, fromX, fromY)
        myBrush1.Dispose()


        '写真1枚目
        Dim vImg As Drawing.Image = PictureBox1.Image
        If vImg IsNot Nothing Then
            e.Graphics.DrawImage(vImg, fromX1 - 5, fromY1 - 5, drawWidth, drawHeight)
        Else
            Dim myBrush3 = New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush3, fromX1 - 10, fromY1 - 10, fromX, fromY)
            myBrush3.Dispose()
        End If

        dengen(1) = strRGB(2).IndexOf(",")
        dengen(2) = strRGB(2).LastIndexOf(",")
        l = strRGB(2).Length
        dengen1 = CType(Mid(strRGB(2), 1, dengen(1)), Integer)
        dengen2 = CType(Mid(strRGB(2), dengen(1) + 2, dengen(2) - dengen(1) - 1), Integer)
        dengen3 = CType(Mid(strRGB(2), dengen(2) + 2, l - dengen(2) - 1), Integer)


        myBrush = New System.Drawing.SolidBrush(Color.FromArgb(dengen1, dengen2, dengen3))
        ' The wide tile spans two columns plus the gap (228*2 + 22 = 478 wide) and is 477 tall,
        ' covering rows 1 and 2. Its colour comes from strRGB(2), set by PictureBox12.
        e.Graphics.FillRectangle(myBrush, fromX2 - 10, fromY1 - 10, fromX * 2 + 22, fromXY)
        myBrush.Dispose()

        ' Unlike the slots, this tile uses the box's BackgroundImage. Nothing is drawn over the
        ' frame when that image is empty.
        Dim vImg2 As Drawing.Image = PictureBox2.BackgroundImage
        If vImg2 IsNot Nothing Then
            Dim dstPosX As Single = fromX2 - 5
            Dim dstPosY As Single = fromY1 - 5
            e.Graphics.DrawImage(vImg2, dstPosX, dstPosY, drawWidth * 2 + 31, GdrawHeight)
        End If


        ' Slot 4's frame colour comes from strRGB(4), set by PictureBox14.
        dengen(1) = strRGB(4).IndexOf(",")
        dengen(2) = strRGB(4).LastIndexOf(",")
        l = strRGB(4).Length
        dengen1 = CType(Mid(strRGB(4), 1, dengen(1)), Integer)
        dengen2 = CType(Mid(strRGB(4), dengen(1) + 2, dengen(2) - dengen(1) - 1), Integer)
        dengen3 = CType(Mid(strRGB(4), dengen(2) + 2, l - dengen(2) - 1), Integer)

        myBrush2 = New System.Drawing.SolidBrush(Color.FromArgb(dengen1, dengen2, dengen3))
        e.Graphics.FillRectangle(myBrush2, fromX1 - 10, fromY2 - 10, fromX, fromY)
        myBrush2.Dispose()

        '写真4枚目
        Dim vImg4 As Drawing.Image = PictureBox4.Image
        If vImg4 IsNot Nothing Then
            e.Graphics.DrawImage(vImg4, fromX1 - 5, fromY2 - 5, drawWidth, drawHeight)
        Else
            Dim myBrush6 = New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush6, fromX1 - 10, fromY2 - 10, fromX, fromY)
            myBrush6.Dispose()
        End If


        ' Slot 7's frame colour comes from strRGB(7), set by PictureBox17.
        dengen(1) = strRGB(7).IndexOf(",")
        dengen(2) = strRGB(7).LastIndexOf(",")
        l = strRGB(7).Length
        dengen1 = CType(Mid(strRGB(7), 1, dengen(1)), Integer)
        dengen2 = CType(Mid(strRGB(7), dengen(1) + 2, dengen(2) - dengen(1) - 1), Integer)
        dengen3 = CType(Mid(strRGB(7), dengen(2) + 2, l - dengen(2) - 1), Integer)

        myBrush8 = New System.Drawing.SolidBrush(Color.FromArgb(dengen1, dengen2, dengen3))
        e.Graphics.FillRectangle(myBrush8, fromX1 - 10, fromY3 - 10, fromX, fromY)
        myBrush8.Dispose()

        '写真7枚目
        Dim vImg7 As Drawing.Image = PictureBox7.Image
        If vImg7 IsNot Nothing Then
            e.Graphics.DrawImage(vImg7, fromX1 - 5, fromY3 - 5, drawWidth, drawHeight)
        Else
            Dim myBrush3 = New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush3, fromX1 - 10, fromY3 - 10, fromX, fromY)
            myBrush3.Dispose()
        End If


        '写真8枚目
        Dim vImg8 As Drawing.Image = PictureBox8.Image

        ' Slot 8's frame colour comes from strRGB(8), set by PictureBox18.
        dengen(1) = strRGB(8).IndexOf(",")
        dengen(2) = strRGB(8).LastIndexOf(",")
        l = strRGB(8).Length
        dengen1 = CType(Mid(strRGB(8), 1, dengen(1)), Integer)
        dengen2 = CType(Mid(strRGB(8), dengen(1) + 2, dengen(2) - dengen(1) - 1), Integer)
        dengen3 = CType(Mid(strRGB(8), dengen(2) + 2, l - dengen(2) - 1), Integer)

        myBrush9 = New System.Drawing.SolidBrush(Color.FromArgb(dengen1, dengen2, dengen3))
        e.Graphics.FillRectangle(myBrush9, fromX2 - 10, fromY3 - 10, fromX, fromY)
        myBrush9.Dispose()

        If vImg8 IsNot Nothing Then
            e.Graphics.DrawImage(vImg8, fromX2 - 5, fromY3 - 5, drawWidth, drawHeight)
        Else
            Dim myBrush3 = New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush3, fromX2 - 10, fromY3 - 10, fromX, fromY)
            myBrush3.Dispose()
        End If


        '写真9枚目
        Dim vImg9 As Drawing.Image = PictureBox9.Image

        ' Slot 9's frame colour comes from strRGB(9), set by PictureBox19.
        dengen(1) = strRGB(9).IndexOf(",")
        dengen(2) = strRGB(9).LastIndexOf(",")
        l = strRGB(9).Length
        dengen1 = CType(Mid(strRGB(9), 1, dengen(1)), Integer)
        dengen2 = CType(Mid(strRGB(9), dengen(1) + 2, dengen(2) - dengen(1) - 1), Integer)
        dengen3 = CType(Mid(strRGB(9), dengen(2) + 2, l - dengen(2) - 1), Integer)


        myBrush = New System.Drawing.SolidBrush(Color.FromArgb(dengen1, dengen2, dengen3))
        e.Graphics.FillRectangle(myBrush, fromX3 - 10, fromY3 - 10, fromX, fromY)
        myBrush.Dispose()

        If vImg9 IsNot Nothing Then
            e.Graphics.DrawImage(vImg9, fromX3 - 5, fromY3 - 5, drawWidth, drawHeight)
        Else
            Dim myBrush3 = New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(myBrush3, fromX3 - 10, fromY3 - 10, fromX, fromY)
            myBrush3.Dispose()
        End If

        ' Releases the file handle on TextTitle.png that FromFile opened, so Start can overwrite
        ' the file later.
        vImg1.Dispose()
        'クレジットを印刷
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 405 + senter, 1100)

        'すべて印刷完了したかを表すプロパティ
        e.HasMorePages = False


    End Sub
    ''' <summary>
    ''' The swatch takes the chosen colour and strRGB(1) stores it as decimal "r,g,b" text. For
    ''' example, R=0, G=128, B=255 gives "0,128,255", which PrintPage splits at positions 1 and 5.
    ''' Cancel leaves both the swatch and the string unchanged.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        Dim myResult As DialogResult = ColorDialog1.ShowDialog()
        'DialogResultがOKのときは、ColorDialog.Colorプロパティで選択された色を取得
        If myResult = DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If
        If myResult = DialogResult.OK Then
            'PictureBoxの背景色に選択した色を設定する
            PictureBox11.BackColor = ColorDialog1.Color
            Dim r As Byte
            Dim g As Byte
            Dim b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(1) = r & "," & g & "," & b
        End If


    End Sub
    ''' <summary>
    ''' Same as PictureBox11, storing into strRGB(2), the wide tile's frame colour.
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim myResult As DialogResult = ColorDialog1.ShowDialog()
        'DialogResultがOKのときは、ColorDialog.Colorプロパティで選択された色を取得
        If myResult = DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If
        If myResult = DialogResult.OK Then
            'PictureBoxの背景色に選択した色を設定する
            PictureBox12.BackColor = ColorDialog1.Color
            Dim r As Byte
            Dim g As Byte
            Dim b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(2) = r & "," & g & "," & b

        End If

    End Sub
    ''' <summary>
    ''' Same as PictureBox11, storing into strRGB(3).
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click
        Dim myResult As DialogResult = ColorDialog1.ShowDialog()
        'DialogResultがOKのときは、ColorDialog.Colorプロパティで選択された色を取得
        If myResult = DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
        End If
        If myResult = DialogResult.OK Then
            'PictureBoxの背景色に選択した色を設定する
            PictureBox13.BackColor = ColorDialog1.Color
            Dim r As Byte
            Dim g As Byte
            Dim b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(3) = r & "," & g & "," & b

        End If


    End Sub
    ''' <summary>
    ''' Same as PictureBox11, storing into strRGB(4), slot 4's frame colour.
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        Dim myResult As DialogResult = ColorDialog1.ShowDialog()
        'DialogResultがOKのときは、ColorDialog.Colorプロパティで選択された色を取得
        If myResult = DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
        End If
        If myResult = DialogResult.OK Then
            'PictureBoxの背景色に選択した色を設定する
            PictureBox14.BackColor = ColorDialog1.Color
            Dim r As Byte
            Dim g As Byte
            Dim b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(4) = r & "," & g & "," & b

        End If

    End Sub
    ''' <summary>
    ''' Same as PictureBox11, storing into strRGB(7), slot 7's frame colour.
    ''' </summary>
    Private Sub PictureBox17_Click(sender As Object, e As EventArgs) Handles PictureBox17.Click
        Dim myResult As DialogResult = ColorDialog1.ShowDialog()
        'DialogResultがOKのときは、ColorDialog.Colorプロパティで選択された色を取得
        If myResult = DialogResult.OK Then
            PictureBox17.BackColor = ColorDialog1.Color
        End If
        If myResult = DialogResult.OK Then
            'PictureBoxの背景色に選択した色を設定する
            PictureBox17.BackColor = ColorDialog1.Color
            Dim r As Byte
            Dim g As Byte
            Dim b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(7) = r & "," & g & "," & b

        End If

    End Sub
    ''' <summary>
    ''' Same as PictureBox11, storing into strRGB(8), slot 8's frame colour.
    ''' </summary>
    Private Sub PictureBox18_Click(sender As Object, e As EventArgs) Handles PictureBox18.Click
        Dim myResult As DialogResult = ColorDialog1.ShowDialog()
        'DialogResultがOKのときは、ColorDialog.Colorプロパティで選択された色を取得
        If myResult = DialogResult.OK Then
            PictureBox18.BackColor = ColorDialog1.Color
        End If
        If myResult = DialogResult.OK Then
            'PictureBoxの背景色に選択した色を設定する
            PictureBox18.BackColor = ColorDialog1.Color
            Dim r As Byte
            Dim g As Byte
            Dim b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(8) = r & "," & g & "," & b

        End If

    End Sub
    ''' <summary>
    ''' Same as PictureBox11, storing into strRGB(9), slot 9's frame colour.
    ''' </summary>
    Private Sub PictureBox19_Click(sender As Object, e As EventArgs) Handles PictureBox19.Click
        Dim myResult As DialogResult = ColorDialog1.ShowDialog()
        'DialogResultがOKのときは、ColorDialog.Colorプロパティで選択された色を取得
        If myResult = DialogResult.OK Then
            PictureBox19.BackColor = ColorDialog1.Color
        End If
        If myResult = DialogResult.OK Then
            'PictureBoxの背景色に選択した色を設定する
            PictureBox19.BackColor = ColorDialog1.Color
            Dim r As Byte
            Dim g As Byte
            Dim b As Byte
            With ColorDialog1
                r = .Color.R
                g = .Color.G
                b = .Color.B
            End With
            strRGB(9) = r & "," & g & "," & b

        End If

    End Sub

End Class
