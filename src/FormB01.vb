' Lays out nine image cells on a form for a single printed page: images are dragged in from
' outside, moved between cells, given a backing colour, then drawn with a title image and a credit
' line by the PrintPage handler. An outside drag works through the clipboard. Each DragEnter
' downloads the file named by the clipboard text into a temporary pic.png, and the cell's DragDrop
' loads it, keeps a copy tied to no file and records the clipboard text in ImageFileName. A move
' between cells runs on shared fields: the source cell's MouseDown sets intMove and MouseIsDown,
' the target's DragEnter and DragDrop read them, and the source's MouseMove clears them once
' DoDragDrop returns. Backing colours are kept as "R,G,B" strings in strRGB, index 0 for the page
' and 1 to 9 for the cells; Start, ImageDelete and the swatch click handlers write them and
' PrintPage parses them back.
Imports System.IO
Imports System.Drawing.Printing

Public Class FormB01
    ''' <summary>
    ''' 0 outside a move, 1 from a cell's MouseDown on an image until a MouseMove ends the drag.
    ''' Every cell's DragEnter and DragDrop branch on it to tell a move between cells from an
    ''' outside drop. That works because the nine cells share this one field, so the target sees the
    ''' value the source set.
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' MouseMove handlers return at once while this is 1; MouseDown, MouseMove and ImageDelete set
    ''' it to 0.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' Full download address built by GetimgFileName; drop handlers set it to Nothing once a cell
    ''' has taken the download.
    ''' </summary>
    Dim wvFaleName As String
    ''' <summary>
    ''' Set by MouseDown only when the pressed cell shows an image. The next MouseMove starts a drag
    ''' if it is set and clears it either way, so one press starts at most one DoDragDrop.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 when GetimgFileName has just prepared pic.png, 0 once a cell has placed it. With intMove
    ''' at 0, a drop places an image only while this is 1.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' strPath0 &amp; "pic.png", the single download target; each DragEnter writes over it.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' strPath0 is the temporary folder for pic.png and the ImageNN.png copies; strPath00 holds the
    ''' copy that a drop handler deletes at its end.
    ''' </summary>
    Dim strPath0, strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Eleven slots each, 0 to 10; the code here uses 0 to 9. strRGB(0) is the page colour and
    ''' strRGB(n) the backing colour of cell n, each kept as "R,G,B" text. ImageFileName(n) is the
    ''' clipboard text recorded when cell n got its image. ImageFileName(0) is the scratch slot that
    ''' CheckPic fills during a move.
    ''' </summary>
    Public strRGB(10) As String , ImageFileName(10) As String

    ''' <summary>
    ''' Returns a Bitmap copied from the file. Both Using blocks close the stream before the caller
    ''' gets the image, so the file is free afterwards, which lets the drop handlers delete
    ''' ImageNN.png right after loading it. The file must exist and hold a readable image, or
    ''' FileStream or Image.FromStream throws.
    ''' </summary>
    Shared Function CreateImage(ByVal filename As String) As Image
        Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Using img As Image = Image.FromStream(fs)
                Return New Bitmap(img)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Puts the form back to empty. It disposes the images of the nine cells, clears their names,
    ''' sets their colour strings to the 210 grey with white for the page, and resets the drag
    ''' flags. With intDrag at 1, the first drop treats pic.png as ready.
    ''' </summary>
    Sub ImageDelete()


        If Not PictureBox1.Image Is Nothing Then
            ' Dispose comes before the reference is cleared so the bitmap's resources are freed
            ' now rather than at collection; each cell below follows the same pair of steps.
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

        ' The loop covers 0 to 9, so slot 10 of both arrays keeps its value. Slot 0 is then set
        ' back to white because it holds the page colour.
        For i As Integer = 0 To 10 - 1
            ImageFileName(i) = ""
            strRGB(i) = "210,210,210"
        Next
        strRGB(0) = "255,255,255"

        intMove = 0
        intDelete = 0
        intDrag = 1


    End Sub

    ''' <summary>
    ''' Every cell's DragEnter calls this. It builds a URI from the CatalogueFolder setting,
    ''' "png_files/" and the clipboard text, then downloads that file to pic.png in the temporary
    ''' folder. intDrag is set to 1 before any step that can throw, so the drop that follows treats
    ''' pic.png as ready even when the download failed; it then loads whatever pic.png holds, or
    ''' jumps to L0 if that cannot be read.
    ''' </summary>
    Sub GetimgFileName()

        intDrag = 1
        ' The clipboard text is taken as a name under the png_files folder. The whole string must
        ' form an absolute URI, or the Uri constructor below throws before any download starts.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText()
        strFilePic = strPath0 & "pic.png"

        Dim _Get As System.Net.WebClient = Nothing
        Dim Uri As New System.Uri(wvFaleName)

        _Get = New System.Net.WebClient()

        ' DownloadFile returns only once pic.png is complete, so the drop handler never loads a
        ' file that is still being written. Every DragEnter downloads to the same file again.
        ' A failed download is not reported here.
        Try
            _Get.DownloadFile(Uri, strFilePic)
        Catch ex As System.Net.WebException
        End Try

        ' Runs after the Try, so the client is released after a WebException as well as after a
        ' good download.
        _Get.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the form position, the folder paths, AllowDrop on the nine image cells, and the default
    ''' colours in both strRGB and swatch boxes 11 to 19. It then writes FormBc01's title box out as
    ''' TextTitle0.png and TextTitle0.rtf and copies both over TextTitle.png and TextTitle.rtf.
    ''' PrintPage reads TextTitle.png, so after this call the printed title is whatever the title
    ''' box held at that moment.
    ''' </summary>
    Sub Start()

        Me.Left = 600
        Me.Top = 10

        strPathMain = "C:\weldatec-mimenix\"
        ' pic.png and the ImageNN.png copies all go under this folder; none of the code here
        ' creates it, so it must already exist.
        strPath0 = strPathMain & "cbpic\temporary\"

        ' Without AllowDrop the cells raise no DragEnter or DragDrop, so neither outside drops nor
        ' moves between cells would reach them.
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox5.AllowDrop = True
        PictureBox6.AllowDrop = True
        PictureBox7.AllowDrop = True
        PictureBox8.AllowDrop = True
        PictureBox9.AllowDrop = True

        ' Integer & String concatenation gives "255,255,255". PrintPage splits these strings at
        ' their first and last comma, so any new value has to keep the R,G,B shape.
        strRGB(0) = 255 & "," & 255 & "," & 255
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210
        strRGB(5) = 210 & "," & 210 & "," & 210
        strRGB(6) = 210 & "," & 210 & "," & 210
        strRGB(7) = 210 & "," & 210 & "," & 210
        strRGB(8) = 210 & "," & 210 & "," & 210
        strRGB(9) = 210 & "," & 210 & "," & 210

        ' The screen colours match the strings above: a white form and title box and 210 grey
        ' swatches, the same values PrintPage will use.
        Me.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        FormBc01.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        PictureBox11.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox13.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox14.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox15.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox16.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox17.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox18.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        PictureBox19.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)

        Form2.strKubun = "new"

        FormBc01.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc01.RichTextBox1.LanguageOption = System.Windows.Forms.RichTextBoxLanguageOptions.UIFonts

        ' The title is written under the 0 names first, then copied over the names PrintPage
        ' reads, with overwrite set to True so an earlier title is replaced.
        FormBc01.SaveControlImage(FormBc01.RichTextBox1, "c:\weldatec-mimenix\cbpic\b01\TextTitle0.png")
        FormBc01.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b01\TextTitle0.rtf", RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b01\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b01\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\b01\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b01\TextTitle.png", True)


    End Sub

    ''' <summary>
    ''' Order matters here. The title box is cleared before Start saves it as the title files.
    ''' ImageDelete runs after Start and writes the same "210,210,210" strings Start wrote, so
    ''' printing, which follows strRGB, matches the 210 grey of the backing boxes on screen.
    ''' </summary>
    Private Sub FormB01_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormBc01.RichTextBox1.Text = ""
        FormBc01.RichTextBox1.Text = Nothing
        Call Start()
        ImageDelete()

    End Sub

    ''' <summary>
    ''' Finds a cell that lost its image in a move and hands that cell's name to ImageFileName(0). A
    ''' cell matches when it still has a name but shows no image, which is how QueryContinueDrag
    ''' leaves the source cell. The matched name is cleared from its cell so it cannot be claimed
    ''' twice. If nothing matches, slot 0 stays "". If several cells match, all are cleared and the
    ''' last one checked, the highest number, wins. Example: moving cell 2 to cell 5 leaves cell 2
    ''' named but empty, so slot 0 gets that name and ImageFileName(2) becomes "".
    ''' </summary>
    Sub CheckPic()

        ' Reset first, so a name left from an earlier move cannot be copied into the target.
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

    End Sub

    ''' <summary>
    ''' Shows newImage in the box and disposes the image it showed before. The new image is assigned
    ''' before the old one is disposed, so the box never paints a disposed image. Passing Nothing
    ''' empties the box. The caller must not pass the image the box already shows, since that object
    ''' would be disposed and kept.
    ''' </summary>
    Public Shared Sub SChangeImage(myPictureBox As PictureBox, Optional newImage As Image = Nothing)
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
    ''' Places an image in cell 1 in one of two ways, chosen by intMove. For a move (1) it takes the
    ''' Bitmap carried by the drag and takes over the source cell's name through CheckPic. For an
    ''' outside drop (0, with intDrag at 1) it loads pic.png, writes it to Image01.png, reloads that
    ''' as a detached copy through CreateImage and records the clipboard text as the cell's name. L0
    ''' is reached on success as well as on error, so the zoom mode and the removal of Image01.png
    ''' run in both cases.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragDrop

        ' An error before L0, such as an unreadable pic.png or a drag without Bitmap data, jumps
        ' there; the steps after the error are skipped, so the image and the name may stay as they
        ' were.
        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox1

            If intMove = 1 Then
                ' The source's QueryContinueDrag has already set its own Image to Nothing without
                ' disposing it, so this box now holds that same object.
                Call SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                ' The source cell now has a name and no image, so CheckPic moves its name into
                ' slot 0. If slot 0 stays "", cell 1 keeps the name it had.
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    ' Image.FromFile keeps pic.png open for as long as the image lives; the save
                    ' and reload below end that.
                    Call SChangeImage(PictureBox1, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    ' The prepared download is used once. Another outside drop needs a new
                    ' DragEnter, which sets this back to 1.
                    intDrag = 0

                    ' Saved, disposed and read back through CreateImage so the box holds a Bitmap
                    ' tied to no file: pic.png is released for the next download and Image01.png
                    ' can be deleted at L0.
                    PictureBox1.Image.Save(strPath0 & "Image01.png")
                    PictureBox1.Image.Dispose()
                    PictureBox1.Image = Nothing
                    PictureBox1.Image = CreateImage(strPath0 & "Image01.png")

                    ' The clipboard is read again at drop time, so if it changed after DragEnter
                    ' the recorded name differs from the file that was downloaded.
                    ImageFileName(1) = My.Computer.Clipboard.GetText


                Else

                End If
            End If
        End With

L0:

1000:
        ' Cells 1 and 2 set Zoom only here; the other cells also set it on entry.
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom


        ' The lower-case name still matches Image01.png because Windows file names ignore case.
        ' The file is deleted once the box holds its detached copy. After a move no copy was
        ' written, so the check finds nothing.
        strPath00 = strPath0 & "image01.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If


    End Sub

    ''' <summary>
    ''' Decides the effect allowed when a drag enters cell 1. GetimgFileName runs before intMove is
    ''' checked, so pic.png is downloaded again on each entry, moves included. With intMove 0 the
    ''' drag is accepted as Copy whether or not it carries a file list, because intDrag is 1 right
    ''' after GetimgFileName. With intMove 1 the effect is Move when the data holds a Bitmap and
    ''' None otherwise.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox1.DragEnter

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
    ''' Arms a move only when the cell shows an image, so pressing an empty cell cannot start a
    ''' drag. intMove 1 tells the target's DragEnter and DragDrop to expect a Bitmap from another
    ''' cell.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Only drag in MouseMove if mouse is down

        If PictureBox1.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0
    End Sub

    ''' <summary>
    ''' The first movement after MouseDown starts the drag. DoDragDrop blocks until the drop or
    ''' cancel, so the lines after it run once the drag has ended. Unless intDelete is 1, each
    ''' MouseMove, with or without a button held, sets intMove back to 0, which puts the form back
    ''' into outside-drop mode.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            ' Runs after the drag. If the image was released where no cell took it, the source
            ' cell is left named but empty, and this moves that name into slot 0.
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Raised on the source cell during the drag. Action becomes Drop when the button is released,
    ''' before the target's DragDrop runs, so the source is already empty when the target's CheckPic
    ''' looks for it. The image is set to Nothing rather than disposed because the target will show
    ''' the same object. Releasing over a place that refuses the drop still counts as Drop here, so
    ''' the cell empties then too.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        ' Writes Continue, Drop or Cancel to the console on each query.
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox1.Image = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arms a move from cell 2. MouseIsDown and intMove are shared, so the target cell reads the
    ''' values set here once the drag reaches it.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown

        ' Only drag in MouseMove if mouse is down
        If PictureBox2.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0
    End Sub

    ''' <summary>
    ''' DoDragDrop hands over cell 2's own Image object, so the target takes this very bitmap rather
    ''' than a copy.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove

        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Cell 2 version of PictureBox1_DragDrop. The move branch takes slot 0 into ImageFileName(2);
    ''' the outside branch writes, reloads and then deletes Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox2.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox2

            If intMove = 1 Then
                Call SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox2, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    ' The same save, dispose and reload as in cell 1, using Image02.png; the
                    ' reload is what lets L0 delete the file.
                    PictureBox2.Image.Save(strPath0 & "Image02.png")
                    PictureBox2.Image.Dispose()
                    PictureBox2.Image = Nothing
                    PictureBox2.Image = CreateImage(strPath0 & "Image02.png")
                    ' Set last, so a failure in any step above leaves the old name in place.
                    ImageFileName(2) = My.Computer.Clipboard.GetText
                Else

                End If
            End If
        End With

L0:

1000:
        PictureBox2.SizeMode = PictureBoxSizeMode.Zoom


        ' Deleted on both paths, so the next outside drop on cell 2 saves to a free file name.
        strPath00 = strPath0 & "image02.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If


    End Sub

    ''' <summary>
    ''' Same rules as cell 1. Because the download runs on each entry, moving the pointer across
    ''' several cells downloads pic.png once for every cell entered.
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
            ' Bitmap data is there when the drag came from a cell's DoDragDrop, which passes an
            ' Image.
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If


    End Sub


    ''' <summary>
    ''' Empties cell 2 at release when it is the source of a move; outside a move intMove is 0 and
    ''' the image stays.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox2.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from cell 3 when it shows an image.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        ' Only drag in MouseMove if mouse is down

        If PictureBox3.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Same drag sequence as the other cells: DoDragDrop, then CheckPic, then the flags are reset.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove

        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Cell 3 version of the drop handler, with ImageFileName(3) and Image03.png.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox3.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox3
            ' Cells 3 to 9 stay in Zoom while a drop is handled, so they keep their layout size.
            ' The line after L0 sets Zoom again on every path, errors included.
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                Call SChangeImage(PictureBox3, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox3, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    PictureBox3.Image.Save(strPath0 & "Image03.png")
                    PictureBox3.Image.Dispose()
                    PictureBox3.Image = Nothing
                    PictureBox3.Image = CreateImage(strPath0 & "Image03.png")
                    ' The name is recorded only after the reload succeeded; an error above jumps
                    ' to L0 first.
                    ImageFileName(3) = My.Computer.Clipboard.GetText
                Else

                End If
            End If
        End With

L0:

1000:
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom


        ' Image03.png is no longer needed once CreateImage has copied it into memory.
        strPath00 = strPath0 & "image03.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Decides cell 3's drag effect; a move gets Move only when Bitmap data is present.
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
    ''' Empties cell 3 at release when it is the source of a move.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox3.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from cell 4 when it shows an image.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        ' Only drag in MouseMove if mouse is down

        If PictureBox4.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Starts a drag from cell 4; the shared flags are reset after DoDragDrop returns.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove

        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 4 version of the drop handler, with ImageFileName(4) and Image04.png.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox4.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox4
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                Call SChangeImage(PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox4, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    ' Image04.png exists only between this save and the delete after L0.
                    PictureBox4.Image.Save(strPath0 & "Image04.png")
                    PictureBox4.Image.Dispose()
                    PictureBox4.Image = Nothing

                    PictureBox4.Image = CreateImage(strPath0 & "Image04.png")
                    ImageFileName(4) = My.Computer.Clipboard.GetText
                Else

                End If

            End If
        End With


L0:

1000:
        PictureBox4.SizeMode = PictureBoxSizeMode.Zoom


        ' Removes the temporary copy once the box holds its detached image.
        strPath00 = strPath0 & "image04.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Decides cell 4's drag effect and downloads pic.png again on entry.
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
    ''' Empties cell 4 at release when it is the source of a move.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox4.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from cell 5 when it shows an image.
    ''' </summary>
    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        ' Only drag in MouseMove if mouse is down

        If PictureBox5.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Starts a drag from cell 5, then sweeps names left on empty cells through CheckPic.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove

        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox5.DoDragDrop(PictureBox5.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 5 version of the drop handler, with ImageFileName(5) and Image05.png.
    ''' </summary>
    Private Sub PictureBox5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox5.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox5
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                Call SChangeImage(PictureBox5, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(5) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox5, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    ' Written and read back so the box ends up with a Bitmap tied to no file.
                    PictureBox5.Image.Save(strPath0 & "Image05.png")
                    PictureBox5.Image.Dispose()
                    PictureBox5.Image = Nothing
                    PictureBox5.Image = CreateImage(strPath0 & "Image05.png")
                    ImageFileName(5) = My.Computer.Clipboard.GetText

                Else

                End If
            End If
        End With

L0:

1000:
        PictureBox5.SizeMode = PictureBoxSizeMode.Zoom


        ' Removes Image05.png; after a move nothing was written and nothing is deleted.
        strPath00 = strPath0 & "image05.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Decides cell 5's drag effect; an outside drag is accepted as Copy.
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
    ''' Empties cell 5 at release when it is the source of a move.
    ''' </summary>
    Private Sub PictureBox5_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox5.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox5.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from cell 6 when it shows an image.
    ''' </summary>
    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        ' Only drag in MouseMove if mouse is down

        If PictureBox6.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Starts a drag from cell 6; flags are reset once the drag has ended.
    ''' </summary>
    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove

        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox6.DoDragDrop(PictureBox6.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 6 version of the drop handler, with ImageFileName(6) and Image06.png.
    ''' </summary>
    Private Sub PictureBox6_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox6.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox6
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                Call SChangeImage(PictureBox6, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(6) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox6, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    ' Same save and reload as the other cells, which frees pic.png for the next
                    ' download.
                    PictureBox6.Image.Save(strPath0 & "Image06.png")
                    PictureBox6.Image.Dispose()
                    PictureBox6.Image = Nothing
                    PictureBox6.Image = CreateImage(strPath0 & "Image06.png")
                    ImageFileName(6) = My.Computer.Clipboard.GetText
                Else

                End If
            End If
        End With


L0:

1000:
        PictureBox6.SizeMode = PictureBoxSizeMode.Zoom


        ' Removes Image06.png once cell 6 holds its in-memory copy.
        strPath00 = strPath0 & "image06.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Decides cell 6's drag effect and downloads pic.png again on entry.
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
    ''' Empties cell 6 at release when it is the source of a move.
    ''' </summary>
    Private Sub PictureBox6_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox6.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox6.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from cell 7 when it shows an image.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        ' Only drag in MouseMove if mouse is down

        If PictureBox7.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Starts a drag from cell 7, then resets the shared flags.
    ''' </summary>
    Private Sub PictureBox7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseMove

        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox7.DoDragDrop(PictureBox7.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Cell 7 version of the drop handler, with ImageFileName(7) and Image07.png.
    ''' </summary>
    Private Sub PictureBox7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox7.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox7
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                Call SChangeImage(PictureBox7, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(7) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox7, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    ' Image07.png is written, reloaded through CreateImage and then deleted after
                    ' L0.
                    PictureBox7.Image.Save(strPath0 & "Image07.png")
                    PictureBox7.Image.Dispose()
                    PictureBox7.Image = Nothing
                    PictureBox7.Image = CreateImage(strPath0 & "Image07.png")
                    ImageFileName(7) = My.Computer.Clipboard.GetText
                Else

                End If

            End If
        End With


L0:

1000:
        PictureBox7.SizeMode = PictureBoxSizeMode.Zoom


        ' Removes Image07.png on both paths.
        strPath00 = strPath0 & "image07.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If

    End Sub

    ''' <summary>
    ''' Decides cell 7's drag effect; a move without Bitmap data gets None.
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
    ''' Empties cell 7 at release when it is the source of a move.
    ''' </summary>
    Private Sub PictureBox7_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox7.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox7.Image = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the shared ColorDialog. On OK the swatch shows the colour and strRGB(1) takes it for
    ''' cell 1's backing square at the top left of the page; on Cancel nothing changes. A single
    ''' dialog serves every swatch, so it opens with the last colour picked in any of them. On paper
    ''' the colour shows only around a placed image, since an empty cell prints white over it.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox11.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            ' Byte & String concatenation: a pick of R 12, G 200, B 7 gives "12,200,7", which
            ' PrintPage splits at the first and last comma.
            strRGB(1) = R & "," & G & "," & B

        End If


    End Sub

    ''' <summary>
    ''' Picks the backing colour of cell 2, top middle of the page, into strRGB(2).
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox12.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(2) = R & "," & G & "," & B

        End If


    End Sub

    ''' <summary>
    ''' Picks the backing colour of cell 3, top right, into strRGB(3).
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox13.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(3) = R & "," & G & "," & B

        End If

    End Sub

    ''' <summary>
    ''' Picks the backing colour of cell 4, middle row left, into strRGB(4).
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox14.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(4) = R & "," & G & "," & B

        End If

    End Sub

    ''' <summary>
    ''' Picks the backing colour of cell 5, the centre of the grid, into strRGB(5).
    ''' </summary>
    Private Sub PictureBox15_Click(sender As Object, e As EventArgs) Handles PictureBox15.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox15.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox15.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(5) = R & "," & G & "," & B

        End If


    End Sub

    ''' <summary>
    ''' Picks the backing colour of cell 6, middle row right, into strRGB(6).
    ''' </summary>
    Private Sub PictureBox16_Click(sender As Object, e As EventArgs) Handles PictureBox16.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox16.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox16.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(6) = R & "," & G & "," & B

        End If

    End Sub

    ''' <summary>
    ''' Picks the backing colour of cell 7, bottom row left, into strRGB(7).
    ''' </summary>
    Private Sub PictureBox17_Click(sender As Object, e As EventArgs) Handles PictureBox17.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox17.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox17.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(7) = R & "," & G & "," & B

        End If

    End Sub
    ''' <summary>
    ''' Picks the backing colour of cell 8, bottom row middle, into strRGB(8).
    ''' </summary>
    Private Sub PictureBox18_Click(sender As Object, e As EventArgs) Handles PictureBox18.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox18.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox18.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(8) = R & "," & G & "," & B

        End If

    End Sub

    Private Sub FormB01_Click(sender As Object, e As EventArgs) Handles Me.Click

        Dim result As DialogResult
        Dim R, G, B As Byte
        Dim boolBgcolor As Boolean

    End Sub
    ''' <summary>
    ''' Draws the whole page in one call: the background from strRGB(0), the title image from
    ''' TextTitle.png, then for each of the nine cells a 228 square in its strRGB colour with the
    ''' cell's image on top, and last Form2's credit text. Cells sit on a 3 by 3 grid with 250
    ''' between columns and between rows; cell n reads PictureBox n and strRGB(n). Each strRGB entry
    ''' must be "R,G,B" with values 0 to 255, or Mid or Color.FromArgb throws and the page stops.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim img01, img02, img03, img04, img05, img06, img07, img08, img09 As Image

        ' Side of the backing square. It is drawn from 10 units left of and above the cell origin,
        ' so it reaches 218 past the origin.
        Dim pw As Integer = 228
        Dim ph As Integer = 228

        Dim dx, dy As Single

        Dim ww As Single
        Dim hh As Single

        Dim X0, X1, X2 As Single
        Dim Y0, Y1, Y2 As Single
        Dim X01 As Single

        Dim leftMargin01 As Single

        ' A "1" in Form2's TextBox_PDF shifts every column and the credit 15 units right; any
        ' other text gives no shift.
        If Form2.TextBox_PDF.Text = "1" Then
            leftMargin01 = 15
        Else
            leftMargin01 = 0
        End If

        ' Column origins 250 apart: 43, 293 and 543, plus the shift.
        X01 = 43 + leftMargin01

        X1 = 293 + leftMargin01
        X2 = 543 + leftMargin01

        ' Row origins 250 apart. Y0 = 850 is the bottom row, not the top, and the title sits above
        ' Y1.
        Y1 = 350
        Y2 = 600
        Y0 = 850

        ww = 2.1
        hh = 2.1

        ' Image size is PictureBox1's screen size times 2.1, used for all nine cells, and each
        ' image is stretched to that box whatever its own aspect ratio. Example: a 104 by 104 box
        ' gives 218.4, drawn from 5 units inside the origin, so it ends near 213.4, just inside
        ' the square's 218.
        dx = PictureBox1.Width * ww
        dy = PictureBox1.Height * hh

        Dim R, G, B As Integer
        Dim n(2) As Integer
        Dim intM As Integer

        ' Splits "R,G,B" at the first and last comma using 1-based Mid. For "12,200,7": n(1)=2,
        ' n(2)=6, length 8, so R=Mid(s,1,2)="12", G=Mid(s,4,3)="200", B=Mid(s,8,1)="7". G and B
        ' are converted from text to Integer on assignment.
        n(1) = strRGB(0).IndexOf(",")
        n(2) = strRGB(0).LastIndexOf(",")
        intM = strRGB(0).Length

        R = CType((Mid(strRGB(0), 1, n(1))), Integer)
        G = (Mid(strRGB(0), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(0), n(2) + 2, intM - n(2) - 1))

        Dim sbrOffColor As New SolidBrush(Color.FromArgb(R, G, B))
        ' Fills 1500 by 2150 from the corner, so the page colour shows wherever nothing else is
        ' drawn.
        e.Graphics.FillRectangle(sbrOffColor, 0, 0, 1500, 2150)

        '----------------------------------------------------------
        'Title
        Dim imgb0 As Image = Image.FromFile("c:\weldatec-mimenix\cbpic\b01\TextTitle.png")
        ' Title at (X01 - 10, 50), stretched to 724 by 250. Image.FromFile keeps TextTitle.png
        ' open until imgb0 is disposed at the end of the page.
        e.Graphics.DrawImage(imgb0, (X01 - 10), (Y1 - 300), 724, 250)

        n(1) = strRGB(1).IndexOf(",")
        n(2) = strRGB(1).LastIndexOf(",")
        intM = strRGB(1).Length

        R = CType((Mid(strRGB(1), 1, n(1))), Integer)
        G = (Mid(strRGB(1), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(1), n(2) + 2, intM - n(2) - 1))

        Dim p01, p02, p03, p04, p05, p06, p07, p08, p09 As SolidBrush
        Dim sbrOffColor01 As New SolidBrush(Color.FromArgb(R, G, B))
        ' The backing square is painted before the image so the image lies on top of it.
        e.Graphics.FillRectangle(sbrOffColor01, (X01 - 10), (Y1 - 10), pw, ph)

        img01 = PictureBox1.Image
        If Not img01 Is Nothing Then
            e.Graphics.DrawImage(img01, (X01 - 5), (Y1 - 5), dx, dy)
        Else
            ' An empty cell gets a white square over the same rectangle, so its chosen colour does
            ' not print.
            Dim sbrOffColor02 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor02, (X01 - 10), (Y1 - 10), pw, ph)
            sbrOffColor02.Dispose()
        End If

        n(1) = strRGB(2).IndexOf(",")
        n(2) = strRGB(2).LastIndexOf(",")
        intM = strRGB(2).Length

        R = CType((Mid(strRGB(2), 1, n(1))), Integer)
        G = (Mid(strRGB(2), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(2), n(2) + 2, intM - n(2) - 1))
        p02 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 2, top middle at (X1, Y1).
        e.Graphics.FillRectangle(p02, (X1 - 10), (Y1 - 10), pw, ph)

        img02 = PictureBox2.Image
        If Not img02 Is Nothing Then
            e.Graphics.DrawImage(img02, (X1 - 5), (Y1 - 5), dx, dy)
        Else
            Dim sbrOffColor02 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor02, (X1 - 10), (Y1 - 10), pw, ph)
            sbrOffColor02.Dispose()
        End If

        n(1) = strRGB(3).IndexOf(",")
        n(2) = strRGB(3).LastIndexOf(",")
        intM = strRGB(3).Length

        R = CType((Mid(strRGB(3), 1, n(1))), Integer)
        G = (Mid(strRGB(3), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(3), n(2) + 2, intM - n(2) - 1))
        p03 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 3, top right at (X2, Y1).
        e.Graphics.FillRectangle(p03, (X2 - 10), (Y1 - 10), pw, ph)

        img03 = PictureBox3.Image
        If Not img03 Is Nothing Then
            e.Graphics.DrawImage(img03, (X2 - 5), (Y1 - 5), dx, dy)
        Else
            Dim sbrOffColor03 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor03, (X2 - 10), (Y1 - 10), pw, ph)
            sbrOffColor03.Dispose()
        End If

        n(1) = strRGB(4).IndexOf(",")
        n(2) = strRGB(4).LastIndexOf(",")
        intM = strRGB(4).Length

        R = CType((Mid(strRGB(4), 1, n(1))), Integer)
        G = (Mid(strRGB(4), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(4), n(2) + 2, intM - n(2) - 1))
        p04 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 4 starts the middle row at Y2 = 600.
        e.Graphics.FillRectangle(p04, (X01 - 10), (Y2 - 10), pw, ph)

        img04 = PictureBox4.Image
        If Not img04 Is Nothing Then
            e.Graphics.DrawImage(img04, (X01 - 5), (Y2 - 5), dx, dy)
        Else
            Dim sbrOffColor04 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor04, (X01 - 10), (Y2 - 10), pw, ph)
            sbrOffColor04.Dispose()
        End If

        n(1) = strRGB(5).IndexOf(",")
        n(2) = strRGB(5).LastIndexOf(",")
        intM = strRGB(5).Length

        R = CType((Mid(strRGB(5), 1, n(1))), Integer)
        G = (Mid(strRGB(5), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(5), n(2) + 2, intM - n(2) - 1))
        p05 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 5, the centre of the grid at (X1, Y2).
        e.Graphics.FillRectangle(p05, (X1 - 10), (Y2 - 10), pw, ph)

        img05 = PictureBox5.Image
        If Not img05 Is Nothing Then
            e.Graphics.DrawImage(img05, (X1 - 5), (Y2 - 5), dx, dy)
        Else
            Dim sbrOffColor05 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor05, (X1 - 10), (Y2 - 10), pw, ph)
            sbrOffColor05.Dispose()
        End If

        n(1) = strRGB(6).IndexOf(",")
        n(2) = strRGB(6).LastIndexOf(",")
        intM = strRGB(6).Length

        R = CType((Mid(strRGB(6), 1, n(1))), Integer)
        G = (Mid(strRGB(6), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(6), n(2) + 2, intM - n(2) - 1))
        p06 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 6, middle row right at (X2, Y2).
        e.Graphics.FillRectangle(p06, (X2 - 10), (Y2 - 10), pw, ph)

        img06 = PictureBox6.Image
        If Not img06 Is Nothing Then
            e.Graphics.DrawImage(img06, (X2 - 5), (Y2 - 5), dx, dy)
        Else
            Dim sbrOffColor06 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor06, (X2 - 10), (Y2 - 10), pw, ph)
            sbrOffColor06.Dispose()
        End If

        img07 = PictureBox7.Image

        n(1) = strRGB(7).IndexOf(",")
        n(2) = strRGB(7).LastIndexOf(",")
        intM = strRGB(7).Length

        R = CType((Mid(strRGB(7), 1, n(1))), Integer)
        G = (Mid(strRGB(7), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(7), n(2) + 2, intM - n(2) - 1))
        p07 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 7 starts the bottom row at Y0 = 850.
        e.Graphics.FillRectangle(p07, (X01 - 10), (Y0) - 10, pw, ph)

        If Not img07 Is Nothing Then
            e.Graphics.DrawImage(img07, (X01 - 5), (Y0 - 5), dx, dy)
        Else
            Dim sbrOffColor07 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor07, (X01 - 10), (Y0) - 10, pw, ph)
            sbrOffColor07.Dispose()
        End If

        n(1) = strRGB(8).IndexOf(",")
        n(2) = strRGB(8).LastIndexOf(",")
        intM = strRGB(8).Length

        R = CType((Mid(strRGB(8), 1, n(1))), Integer)
        G = (Mid(strRGB(8), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(8), n(2) + 2, intM - n(2) - 1))
        p08 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 8, bottom middle at (X1, Y0).
        e.Graphics.FillRectangle(p08, (X1 - 10), (Y0) - 10, pw, ph)

        img08 = PictureBox8.Image
        If Not img08 Is Nothing Then
            e.Graphics.DrawImage(img08, (X1 - 5), (Y0 - 5), dx, dy)
        Else
            Dim sbrOffColor08 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor08, (X1 - 10), (Y0) - 10, pw, ph)
            sbrOffColor08.Dispose()
        End If

        n(1) = strRGB(9).IndexOf(",")
        n(2) = strRGB(9).LastIndexOf(",")
        intM = strRGB(9).Length

        R = CType((Mid(strRGB(9), 1, n(1))), Integer)
        G = (Mid(strRGB(9), n(1) + 2, n(2) - n(1) - 1))
        B = (Mid(strRGB(9), n(2) + 2, intM - n(2) - 1))
        p09 = New SolidBrush(Color.FromArgb(R, G, B))
        ' Cell 9, bottom right at (X2, Y0).
        e.Graphics.FillRectangle(p09, (X2 - 10), Y0 - 10, pw, ph)

        img09 = PictureBox9.Image
        If Not img09 Is Nothing Then
            e.Graphics.DrawImage(img09, (X2 - 5), Y0 - 5, dx, dy)
        Else
            Dim sbrOffColor09 As New SolidBrush(Color.FromArgb(255, 255, 255))

            e.Graphics.FillRectangle(sbrOffColor09, (X2 - 10), Y0 - 10, pw, ph)
            sbrOffColor09.Dispose()
        End If

        ' Releases the title file and the coloured brushes made above; the white brushes were
        ' disposed inside their own branches.
        imgb0.Dispose()
        sbrOffColor.Dispose()
        sbrOffColor01.Dispose()
        p02.Dispose()
        p03.Dispose()
        p04.Dispose()
        p05.Dispose()
        p06.Dispose()
        p07.Dispose()
        p08.Dispose()
        p09.Dispose()

        ' Credit text and font come from Form2, drawn in black at y = 1100, below the bottom row.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 405 + leftMargin01, 1100)


        ' One page per print job.
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Opens FormBc01, whose RichTextBox1 is what Start saves as the title files.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click

        FormBc01.Show()

    End Sub

    ''' <summary>
    ''' Cell 8 version of the drop handler, with ImageFileName(8) and Image08.png.
    ''' </summary>
    Private Sub PictureBox8_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox8.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox8
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                Call SChangeImage(PictureBox8, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(8) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox8, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    ' Save, dispose and reload through CreateImage leave cell 8 with a Bitmap tied
                    ' to no file.
                    PictureBox8.Image.Save(strPath0 & "Image08.png")
                    PictureBox8.Image.Dispose()
                    PictureBox8.Image = Nothing
                    PictureBox8.Image = CreateImage(strPath0 & "Image08.png")
                    ' Records the clipboard text read at drop time as cell 8's name.
                    ImageFileName(8) = My.Computer.Clipboard.GetText
                Else

                End If
            End If
        End With

L0:

1000:
        PictureBox8.SizeMode = PictureBoxSizeMode.Zoom


        ' Removes Image08.png once the box holds its copy.
        strPath00 = strPath0 & "image08.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If


    End Sub

    ''' <summary>
    ''' Decides cell 8's drag effect and downloads pic.png again on entry.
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
    ''' Empties cell 8 at release when it is the source of a move.
    ''' </summary>
    Private Sub PictureBox8_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox8.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox8.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from cell 8 when it shows an image.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown

        ' Only drag in MouseMove if mouse is down
        If PictureBox8.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Starts a drag from cell 8; the shared flags go back to outside-drop mode afterwards.
    ''' </summary>
    Private Sub PictureBox8_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove


        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox8.DoDragDrop(PictureBox8.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub


    ''' <summary>
    ''' Cell 9 version of the drop handler, with ImageFileName(9) and Image09.png.
    ''' </summary>
    Private Sub PictureBox9_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox9.DragDrop

        On Error GoTo L0

        Dim s() As String = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox9
            .SizeMode = PictureBoxSizeMode.Zoom
            If intMove = 1 Then
                Call SChangeImage(PictureBox9, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Cell 9 takes over the moved name only when CheckPic found one.
                    ImageFileName(9) = ImageFileName(0)
                End If
            ElseIf intMove = 0 Then
                If intDrag = 1 Then
                    Call SChangeImage(PictureBox9, Image.FromFile(strFilePic))

                    wvFaleName = Nothing
                    intDrag = 0

                    ' Image09.png exists only between this save and the delete after L0.
                    PictureBox9.Image.Save(strPath0 & "Image09.png")
                    PictureBox9.Image.Dispose()
                    PictureBox9.Image = Nothing
                    PictureBox9.Image = CreateImage(strPath0 & "Image09.png")
                    ImageFileName(9) = My.Computer.Clipboard.GetText
                Else

                End If
            End If
        End With

L0:

1000:
        PictureBox9.SizeMode = PictureBoxSizeMode.Zoom


        ' Removes Image09.png on both paths.
        strPath00 = strPath0 & "image09.png"

        boolFile_Exists = System.IO.File.Exists(strPath00)

        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If


    End Sub

    ''' <summary>
    ''' Decides cell 9's drag effect; an outside drag is accepted as Copy, a move needs Bitmap data.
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
    ''' Empties cell 9 at release when it is the source of a move.
    ''' </summary>
    Private Sub PictureBox9_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles PictureBox9.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            ' Dropped
            If intMove = 1 Then
                PictureBox9.Image = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arms a move from cell 9 when it shows an image.
    ''' </summary>
    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown

        ' Only drag in MouseMove if mouse is down
        If PictureBox9.Image Is Nothing Then Exit Sub
        MouseIsDown = True
        intMove = 1
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Starts a drag from cell 9, sweeps names through CheckPic once it ends, then resets the
    ''' flags.
    ''' </summary>
    Private Sub PictureBox9_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseMove


        If intDelete = 1 Then Exit Sub

        If MouseIsDown Then
            ' Start DragDrop
            PictureBox9.DoDragDrop(PictureBox9.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
        End If
        ' Dragging is completed
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Picks the backing colour of cell 9, bottom right, into strRGB(9); on Cancel the swatch and
    ''' the string stay as they were.
    ''' </summary>
    Private Sub PictureBox19_Click(sender As Object, e As EventArgs) Handles PictureBox19.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = DialogResult.OK Then
            PictureBox19.BackColor = ColorDialog1.Color
        End If

        'OK（青色）のとき
        If result = DialogResult.OK Then  'ColorDialog1.ColorはColor型
            '結果に応じた処理
            PictureBox19.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(9) = R & "," & G & "," & B

        End If

    End Sub
End Class
