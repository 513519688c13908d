' Builds a printable board of nine picture cells in a three-by-three grid, each with its own frame
' colour, plus a page colour, a title image and a credit line. An outside drag downloads the
' picture named by the clipboard text into a scratch file and drops it into the cell under the
' pointer. A drag between cells moves the image and its stored name together. intMove and intDrag
' carry state across the mouse and drag events, while ImageFileName and strRGB hold each cell's
' name and colour by cell number. Load runs Start and then ImageDelete, and PrintPage reads
' everything back onto one page.
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.Encoding
Imports System.Boolean
Imports System.Drawing.Printing
Imports System.Net.Mail

Imports System.Net
Imports System.Timers
Imports System.Drawing

''' <summary>
''' Cell n is PictureBoxn for n from 1 to 9, and its frame colour picker is PictureBox1n. Both
''' public arrays use index n for that cell, and index 0 is kept for the page colour and as scratch
''' space.
''' </summary>
Public Class FormB10

    ''' <summary>
    ''' Set to 1 by a MouseDown on a filled cell and back to 0 by the next MouseMove of that cell.
    ''' DoDragDrop blocks inside that MouseMove, so the value stays 1 for the whole drag. It tells
    ''' DragEnter, DragDrop and QueryContinueDrag that the drag is a move between cells rather than
    ''' a drop from outside.
    ''' </summary>
    Dim intMove As Integer
    Dim intDelete As Integer
    ''' <summary>
    ''' Full address built by GetimgFileName for the latest download. An outside drop sets it to
    ''' Nothing once the file is loaded.
    ''' </summary>
    Dim wvFaleName As String

    ''' <summary>
    ''' Armed by MouseDown only when the cell shows an image, so pressing on an empty cell never
    ''' starts a drag. MouseMove clears it whether or not a drag ran.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' Set to 1 by GetimgFileName and ImageDelete, and to 0 once an outside drop has loaded
    ''' pic.png or when GetimgFileName cannot download it. A drop loads the file only while this is 1.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Scratch file pic.png under strPath0. Every download overwrites it and every outside drop
    ''' reads it.
    ''' </summary>
    Dim strFilePic As String
    ''' <summary>
    ''' strPath0 is the scratch folder set by Start and keeps its trailing backslash because file
    ''' names are appended directly. strPath00 holds the path of one cell's saved PNG while label
    ''' 1000 checks and deletes it.
    ''' </summary>
    Dim strPath0, strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Colours stored as decimal "R,G,B" text that PrintPage splits at the commas. Index 0 is the
    ''' page colour and indices 1 to 9 are the frames of cells 1 to 9. An upper bound of 10 gives
    ''' eleven slots.
    ''' </summary>
    Public strRGB(10) As String
    ''' <summary>
    ''' Clipboard name kept for each filled cell, carried to a new cell when its image is moved.
    ''' Index 0 is scratch: CheckPic empties it and then uses it to hand a source cell's name to the
    ''' drop target.
    ''' </summary>
    Public ImageFileName(10) As String

    ''' <summary>
    ''' Decodes the file through a stream, copies the result into a new Bitmap that owns its pixels,
    ''' then disposes the decoded image and closes the stream. Image.FromStream needs its stream
    ''' open for the image's lifetime, and Image.FromFile locks the file until disposal. The copy
    ''' leaves the cell holding an image tied to no open file. The outside-drop handlers rely on
    ''' this to reopen the ImageNN.png they have just written.
    ''' </summary>
    Public Shared Function CreateImage(ByVal filename As String) As Image
        Dim fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function

    ''' <summary>
    ''' Empties the board. Each cell's image is disposed before the reference is cleared so its
    ''' resources are released rather than left for the finaliser. The names and colours are then
    ''' reset to a blank layout: no names, grey frames and a white page.
    ''' </summary>
    Sub ImageDelete()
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
        ' Do Until ix = 10 visits indices 0 to 9, so slot 0 also gets grey for a moment before the
        ' line after the loop makes it white.
        Dim ix As Integer = 0
        Do Until ix = 10
            ImageFileName(ix) = ""
            strRGB(ix) = "210,210,210"
            ix += 1
        Loop
        strRGB(0) = "255,255,255"
        ' Leaves no move in progress and intDrag raised, the same state GetimgFileName sets at the
        ' start of each DragEnter.
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub

    ''' <summary>
    ''' Starts downloading the picture named by the clipboard text into pic.png under strPath0,
    ''' which Start must have set. The download finishes before this returns; if it fails, intDrag
    ''' is set to 0 so that no drop loads pic.png. This runs from every
    ''' DragEnter, including moves between cells.
    ''' </summary>
    Public Sub GetimgFileName()

        ' Raised before the attempt so that a successful download leaves 1 even after an earlier
        ' failure or drop set it to 0.
        intDrag = 1

        ' The clipboard text is appended as a name under png_files, and CatalogueFolder must
        ' already end with a separator because none is added here. The same clipboard text is what
        ' a later drop stores in ImageFileName for the cell.
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" & My.Computer.Clipboard.GetText

        ' Every download goes to the one pic.png, so entering another cell replaces whatever the
        ' previous DragEnter fetched, and the drop always reads the file from the last cell
        ' entered.
        strFilePic = strPath0 & "pic.png"

        Dim wcx As WebClient = Nothing
        Dim uriSrcx As Uri = New Uri(wvFaleName)

        wcx = New WebClient()

        Try
            wcx.DownloadFile(uriSrcx, strFilePic)
        Catch ex As WebException
            intDrag = 0
        End Try

        wcx.Dispose()

    End Sub

    ''' <summary>
    ''' Prepares a new layout: it places the form, sets the working folders, enables dropping on the
    ''' nine cells, paints the pickers and page, and writes a fresh title image from the title box.
    ''' PrintPage can then find TextTitle.png before any title is edited.
    ''' </summary>
    Sub Start()

        Me.Left = 600
        Me.Top = 10

        ' Every per-cell file and pic.png live in strPath0, which must be set before
        ' GetimgFileName or any drop handler runs.
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"

        ' A control raises DragEnter and DragDrop only when AllowDrop is True, so without these
        ' lines no cell would accept any drop.
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True
        PictureBox5.AllowDrop = True
        PictureBox6.AllowDrop = True
        PictureBox7.AllowDrop = True
        PictureBox8.AllowDrop = True
        PictureBox9.AllowDrop = True

        ' Load calls ImageDelete right after this, which resets every strRGB entry to 210 grey and
        ' index 0 to white. Those are the values printing starts from, the same 210 grey the
        ' frames get below until a colour is picked.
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

        ' The board and the title box start white together, matching the white page colour
        ' ImageDelete stores in strRGB(0).
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc01.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)

        ' These pickers only show the chosen colour; printing reads strRGB, which each picker's
        ' Click handler updates at the same time.
        PictureBox11.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox13.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox14.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox15.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox16.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox17.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox18.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox19.BackColor = Color.FromArgb(210, 210, 210)

        Form2.strKubun = "new"

        ' Set before the captures below so that the saved picture and rich text both carry the
        ' centring and font option.
        FormBc01.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc01.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts

        ' Writes the blank title pair TextTitle0.png and TextTitle0.rtf. File.Copy with overwrite
        ' True then makes them the current TextTitle files, replacing any title from an earlier
        ' board, and PrintPage draws TextTitle.png.
        FormBc01.SaveControlImage(FormBc01.RichTextBox1, "c:\weldatec-mimenix\cbpic\b10\TextTitle0.png")

        FormBc01.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\b10\TextTitle0.rtf", RichTextBoxStreamType.RichText)

        File.Copy("c:\weldatec-mimenix\cbpic\b10\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\b10\TextTitle.rtf", True)
        File.Copy("c:\weldatec-mimenix\cbpic\b10\TextTitle0.png", "c:\weldatec-mimenix\cbpic\b10\TextTitle.png", True)


    End Sub
    ''' <summary>
    ''' Runs when the form first loads.
    ''' </summary>
    Private Sub FormB10_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The title text is emptied before Start so the title pair Start saves is a blank one.
        FormBc01.RichTextBox1.Text = ""
        FormBc01.RichTextBox1.Text = Nothing

        Start()
        ' Placed after Start so the reset names and colours are the last values written before the
        ' user acts.
        ImageDelete()

    End Sub


    ''' <summary>
    ''' Finds the cell a moved image came from and hands its name over through slot 0. A cell that
    ''' still has a name but no image is the source, because QueryContinueDrag empties the source
    ''' cell on Drop without touching its name. Example: an image named a.png dragged from cell 4 to
    ''' cell 7 leaves ImageFileName(4) = a.png with PictureBox4 empty. This sets slot 0 to a.png and
    ''' clears slot 4, and cell 7's DragDrop copies slot 0 into ImageFileName(7).
    ''' </summary>
    Sub CheckPic()

        ' Emptied first so a name left from an earlier call is never passed on to a drop target.
        ImageFileName(0) = ""

        ' If several cells were named but empty, each one is cleared, and slot 0 ends with the
        ' name from the highest-numbered cell.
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
    ''' Disposes img once a drag has ended if no cell holds it, as when it was dropped outside the
    ''' grid.
    ''' </summary>
    Private Sub DisposeIfDetached(ByVal img As Image)
        If img Is Nothing Then Exit Sub
        ' Is compares references, so only the very same Image object counts as placed. After a
        ' move between cells it sits in the target cell and is kept.
        If img Is PictureBox1.Image OrElse img Is PictureBox2.Image OrElse img Is PictureBox3.Image OrElse _
            img Is PictureBox4.Image OrElse img Is PictureBox5.Image OrElse img Is PictureBox6.Image OrElse _
            img Is PictureBox7.Image OrElse img Is PictureBox8.Image OrElse img Is PictureBox9.Image Then
            Exit Sub
        End If
        ' Reached after a drop outside every cell. QueryContinueDrag has already taken the image
        ' out of its cell, so no cell still holds it.
        img.Dispose()
    End Sub

    ''' <summary>
    ''' Puts newImage in the box first and only then disposes the old image, so the box never paints
    ''' a disposed image. With the default Nothing, it empties the box and frees the old image.
    ''' </summary>
    Public Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, ByVal Optional newImage As Image = Nothing)
        With myPictureBox
            Dim tmpImg As Image
            tmpImg = .Image
            If Not tmpImg Is Nothing Then
                .Image = newImage
                tmpImg.Dispose()
                tmpImg = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles a drop on cell 1 in one of two ways, chosen by intMove. For a move, the dragged
    ''' Image arrives as Bitmap data and replaces whatever cell 1 held, and CheckPic supplies the
    ''' name the source cell left behind. For an outside drop, pic.png is loaded, saved as
    ''' Image01.png and reloaded through CreateImage, and the clipboard text becomes the cell's
    ''' name.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop

        ' Any runtime error jumps to label 1000. That label also runs after a move, because only
        ' the outside-drop branch leaves with Exit Sub.
        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)


        With PictureBox1

            If intMove = 1 Then

                ' SChangeImage disposes the picture cell 1 held before the move. Its name is
                ' overwritten below whenever the source cell had a name.
                SChangeImage(Me.PictureBox1, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()
                If ImageFileName(0) <> "" Then
                    ' Skipped when no named source was found. A drop back onto the cell the drag
                    ' started from therefore keeps that cell's name as it was.
                    ImageFileName(1) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then
                    ' Reflects the DragEnter just before this drop: 1 after a successful download,
                    ' 0 after a failure, in which case the drop does nothing.
                    If intDrag = 1 Then


                        ' Image.FromFile keeps pic.png open until this image is disposed a few
                        ' lines below.
                        SChangeImage(Me.PictureBox1, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        ' Set back to 0 once the file is used, and the next DragEnter raises it
                        ' again.
                        intDrag = 0

                        ' Saving a copy and reloading it through CreateImage releases pic.png so
                        ' the next download can overwrite it. The cell then holds a Bitmap tied to
                        ' no open file, while Image01.png stays on disk.
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")

                        ' The clipboard text that named the download becomes this cell's name and
                        ' later travels with the image on moves.
                        ImageFileName(1) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If
                Exit Sub
            End If

        End With
1000:

            ' Label 1000 is reached after a move or any error, and for cell 1 Zoom is set only on
            ' this path. The deleted name differs from Image01.png only in letter case, which
            ' Windows file names ignore, so a move onto cell 1 removes the file its earlier
            ' outside drop saved.
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image01.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If



    End Sub

    ''' <summary>
    ''' GetimgFileName sets intDrag to 1 before the checks below, or to 0 when the download fails.
    ''' An outside drag is therefore accepted with Copy whatever its format unless the download
    ''' failed and it carries no files, while a move needs Bitmap data.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter

        GetimgFileName()

        e.Data.GetDataPresent(DataFormats.FileDrop)
        ' Copy is the starting effect and stays unless the checks below change it.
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

            ' A move is accepted only when the data offers Bitmap, which the Image given to
            ' DoDragDrop supplies. Move then matches QueryContinueDrag emptying the source cell.
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If

        End If

    End Sub
    ''' <summary>
    ''' Only a filled cell arms a drag. The intMove set here makes the drag events that follow treat
    ''' it as a move between cells.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown

        If Not PictureBox1.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If


    End Sub
    ''' <summary>
    ''' The first move after MouseDown starts the drag. DoDragDrop does not return until the drop or
    ''' cancel, so the lines after it run once the drag is over.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox1.Image
            ' The cell's Image object is the drag data and is what the target's DragDrop reads
            ' back as Bitmap.
            PictureBox1.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)

            ' Runs again after the drag ends. It clears slot 0, and if the drop landed outside the
            ' grid it removes the emptied source cell's name.
            CheckPic()
            DisposeIfDetached(imgDrag)

        End If

        ' Reset on every move, dragged or not, so intMove is back to 0 before the next drag
        ' begins.
        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Raised on the source cell while it drags. On Drop it empties the source before the target's
    ''' DragDrop runs, without disposing the image, which is still the drag data.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag

        Console.WriteLine(e.Action.ToString)

        If e.Action = DragAction.Drop Then

            If intMove = 1 Then

                PictureBox1.Image = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Cell 2 arms a drag in the same way; its picture prints in the middle column of the top row.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown

        If Not PictureBox2.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox2.Image
            ' Blocks until the drop. The target's DragDrop and cell 2's QueryContinueDrag both run
            ' before CheckPic below.
            PictureBox2.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub
    ''' <summary>
    ''' Drop handler for cell 2. Its outside-drop branch saves Image02.png and writes
    ''' ImageFileName(2).
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox2

            If intMove = 1 Then

                ' Example: dragging cell 9's picture here while cell 2 is filled disposes cell 2's
                ' old picture, and CheckPic then moves ImageFileName(9) into ImageFileName(2),
                ' replacing the old name.
                SChangeImage(Me.PictureBox2, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(2) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox2, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        ' The reload through CreateImage frees both pic.png and Image02.png for
                        ' later overwrites.
                        PictureBox2.Image.Save(strPath0 & "Image02.png")
                        PictureBox2.Image.Dispose()
                        PictureBox2.Image = Nothing
                        PictureBox2.Image = CreateImage(strPath0 & "Image02.png")

                        ImageFileName(2) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If

                Exit Sub

            End If

        End With
1000:
            ' The deletion below removes image02.png whether this label was reached through a move
            ' or an error.
            PictureBox2.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image02.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If



    End Sub
    ''' <summary>
    ''' Example: a drag of plain text from another program whose download fails leaves intDrag at 0
    ''' and offers no FileDrop, so Effect ends as None and no DragDrop reaches cell 2. If the
    ''' download succeeds, the same drag stays at Copy.
    ''' </summary>
    Private Sub PictureBox2_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox2.DragEnter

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
    ''' Drop with intMove 1 is the only case that changes anything here; Cancel, as after Escape,
    ''' leaves the picture in cell 2.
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
    ''' Cell 3 arms a drag in the same way; its picture prints in the right column of the top row.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown

        If Not PictureBox3.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox3.Image
            ' While this call blocks, the DragEnter of each cell the pointer crosses runs
            ' GetimgFileName again, even during a move.
            PictureBox3.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)

            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub
    ''' <summary>
    ''' From cell 3 onwards, the drop handler sets Zoom before branching as well as at label 1000,
    ''' so an outside drop here is shown zoomed too.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox3
            .SizeMode = PictureBoxSizeMode.Zoom

            If intMove = 1 Then

                ' GetData returns Nothing when no Bitmap is offered, and SChangeImage would then
                ' only empty the cell. DragEnter refuses such a move with None, so DragDrop is not
                ' raised for it.
                SChangeImage(Me.PictureBox3, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(3) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox3, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        PictureBox3.Image.Save(strPath0 & "Image03.png")
                        PictureBox3.Image.Dispose()
                        PictureBox3.Image = Nothing
                        ' The reloaded Bitmap is what PrintPage later draws at column 3 of row 1.
                        PictureBox3.Image = CreateImage(strPath0 & "Image03.png")

                        ImageFileName(3) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If

                Exit Sub

            End If

        End With
1000:
            PictureBox3.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image03.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If



    End Sub
    ''' <summary>
    ''' Example: files dragged in from the file system get Copy whatever the download did, but the
    ''' drop then loads pic.png, or nothing if intDrag is 0, and never the dropped files.
    ''' </summary>
    Private Sub PictureBox3_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox3.DragEnter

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
    ''' On Drop during a move, the picture leaves cell 3 here before any target receives it.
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
    ''' Cell 4 is the left column of the middle row in print.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown

        If Not PictureBox4.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox4.Image
            ' After this returns, the picture is either in a cell or, if dropped outside the grid,
            ' disposed by DisposeIfDetached.
            PictureBox4.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub
    ''' <summary>
    ''' Drop handler for cell 4, using Image04.png and ImageFileName(4).
    ''' </summary>
    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox4
            .SizeMode = PictureBoxSizeMode.Zoom

            If intMove = 1 Then

                ' A move replaces cell 4's picture outright; the displaced picture is disposed and
                ' is not swapped back into the source cell.
                SChangeImage(Me.PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(4) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox4, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        ' Image04.png is saved here and deleted at label 1000 only on a later move
                        ' onto cell 4 or an error here.
                        PictureBox4.Image.Save(strPath0 & "Image04.png")
                        PictureBox4.Image.Dispose()
                        PictureBox4.Image = Nothing
                        PictureBox4.Image = CreateImage(strPath0 & "Image04.png")

                        ImageFileName(4) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If

                Exit Sub

            End If

        End With
1000:
            PictureBox4.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image04.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If



    End Sub
    ''' <summary>
    ''' Example: moving cell 1's picture over cell 4 gives Move, because intMove is 1 and the data
    ''' offers Bitmap, even though the clipboard download has just run again.
    ''' </summary>
    Private Sub PictureBox4_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox4.DragEnter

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
    ''' Cell 4 is emptied only when the drop happens during a move that started here.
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
    ''' Cell 5 is the centre of the grid in print.
    ''' </summary>
    Private Sub PictureBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown

        If Not PictureBox5.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    Private Sub PictureBox5_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox5.Image
            ' Copy or Move are both allowed at the source, and DragEnter on the cells chooses Move
            ' for moves.
            PictureBox5.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0


    End Sub
    ''' <summary>
    ''' Drop handler for cell 5, using Image05.png and ImageFileName(5).
    ''' </summary>
    Private Sub PictureBox5_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox5.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox5
            .SizeMode = PictureBoxSizeMode.Zoom

            If intMove = 1 Then

                ' Example: cell 5 empty and cell 2 holding b.png. After this line cell 5 shows the
                ' picture, CheckPic moves b.png from slot 2 to slot 0, and the next line copies it
                ' into slot 5.
                SChangeImage(Me.PictureBox5, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(5) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox5, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        ' The outside-drop branch ends with Exit Sub, so label 1000 never deletes
                        ' the Image05.png written here in the same call.
                        PictureBox5.Image.Save(strPath0 & "Image05.png")
                        PictureBox5.Image.Dispose()
                        PictureBox5.Image = Nothing
                        PictureBox5.Image = CreateImage(strPath0 & "Image05.png")

                        ImageFileName(5) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If

                Exit Sub

            End If

        End With
1000:
            PictureBox5.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image05.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If



    End Sub
    ''' <summary>
    ''' Runs GetimgFileName first, so the Effect decision below always uses the result of this
    ''' cell's own download.
    ''' </summary>
    Private Sub PictureBox5_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox5.DragEnter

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
    ''' The console line records each action the drag reports, including Continue while the mouse is
    ''' still moving.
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
    ''' Cell 6 is the right column of the middle row in print.
    ''' </summary>
    Private Sub PictureBox6_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseDown

        If Not PictureBox6.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    Private Sub PictureBox6_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox6.Image
            ' The Image handed over here is the object stored in PictureBox6, so when it lands in
            ' another cell it is not copied.
            PictureBox6.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Drop handler for cell 6, using Image06.png and ImageFileName(6).
    ''' </summary>
    Private Sub PictureBox6_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox6.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox6

            .SizeMode = PictureBoxSizeMode.Zoom

            If intMove = 1 Then

                ' After a move, DisposeIfDetached in the source's MouseMove finds this object in
                ' cell 6 and leaves it alive.
                SChangeImage(Me.PictureBox6, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()

                If ImageFileName(0) <> "" Then
                    ImageFileName(6) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox6, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        ' Image06.png keeps the picture on disk under the cell's number while the
                        ' cell shows the reloaded Bitmap.
                        PictureBox6.Image.Save(strPath0 & "Image06.png")
                        PictureBox6.Image.Dispose()
                        PictureBox6.Image = Nothing
                        PictureBox6.Image = CreateImage(strPath0 & "Image06.png")

                        ImageFileName(6) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If

                Exit Sub

            End If

        End With
1000:
            PictureBox6.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image06.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If


    End Sub
    ''' <summary>
    ''' During a move, DragEnter replaces Copy with Move or None; during an outside drag it keeps
    ''' Copy unless the download failed and no files are offered.
    ''' </summary>
    Private Sub PictureBox6_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox6.DragEnter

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
    ''' Cell 6 is emptied only when the drop happens during a move that started here.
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
    ''' Cell 7 is the left column of the bottom row in print.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown


        If Not PictureBox7.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0

        End If


    End Sub
    Private Sub PictureBox7_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox7.Image
            ' Released outside the grid, this returns with the cell already emptied by
            ' QueryContinueDrag, and the next two lines drop its name and dispose its picture.
            PictureBox7.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub
    ''' <summary>
    ''' Drop handler for cell 7, using Image07.png and ImageFileName(7).
    ''' </summary>
    Private Sub PictureBox7_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox7.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)

        With PictureBox7
            .SizeMode = PictureBoxSizeMode.Zoom

            If intMove = 1 Then

                ' The dragged picture keeps its pixel size, and Zoom set above fits it to cell 7.
                SChangeImage(Me.PictureBox7, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()

                If ImageFileName(0) <> "" Then
                    ImageFileName(7) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox7, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        PictureBox7.Image.Save(strPath0 & "Image07.png")
                        PictureBox7.Image.Dispose()
                        PictureBox7.Image = Nothing
                        PictureBox7.Image = CreateImage(strPath0 & "Image07.png")

                        ' Stores whatever text the clipboard holds now; if it has changed since
                        ' the download, the name and the picture no longer match.
                        ImageFileName(7) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If

                Exit Sub

            End If

        End With
1000:
            PictureBox7.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image07.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If


    End Sub

    ''' <summary>
    ''' Example: a failed download while files are dragged still gives Copy, but the drop then sees
    ''' intDrag 0 and leaves cell 7 unchanged.
    ''' </summary>
    Private Sub PictureBox7_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox7.DragEnter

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
    ''' Cell 7 is emptied only when the drop happens during a move that started here.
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
    ''' Frame colour for cell 1. The picker shows it, and strRGB(1) keeps it as R,G,B text for
    ''' PrintPage. Cancel leaves both unchanged.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Choosing 0,128,255 stores "0,128,255": Byte values join as decimal text with no
            ' padding, which is the form PrintPage splits at the commas.
            strRGB(1) = pcw & "," & pcg & "," & pcb

        End If

    End Sub
    ''' <summary>
    ''' Frame colour for cell 2, stored in strRGB(2).
    ''' </summary>
    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Cell 2's frame is drawn from this text in the middle column of the top row.
            strRGB(2) = pcw & "," & pcg & "," & pcb

        End If

    End Sub
    ''' <summary>
    ''' Frame colour for cell 3, stored in strRGB(3).
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Read by PrintPage for the frame at column 3 of row 1.
            strRGB(3) = pcw & "," & pcg & "," & pcb

        End If

    End Sub
    ''' <summary>
    ''' Frame colour for cell 4, stored in strRGB(4).
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Read by PrintPage for the frame at column 1 of row 2.
            strRGB(4) = pcw & "," & pcg & "," & pcb

        End If

    End Sub
    ''' <summary>
    ''' Frame colour for cell 5, stored in strRGB(5).
    ''' </summary>
    Private Sub PictureBox15_Click(sender As Object, e As EventArgs) Handles PictureBox15.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            PictureBox15.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox15.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Read by PrintPage for the centre frame.
            strRGB(5) = pcw & "," & pcg & "," & pcb

        End If

    End Sub

    ''' <summary>
    ''' Frame colour for cell 6, stored in strRGB(6).
    ''' </summary>
    Private Sub PictureBox16_Click(sender As Object, e As EventArgs) Handles PictureBox16.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            PictureBox16.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox16.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Read by PrintPage for the frame at column 3 of row 2.
            strRGB(6) = pcw & "," & pcg & "," & pcb

        End If
    End Sub

    ''' <summary>
    ''' Frame colour for cell 7, stored in strRGB(7).
    ''' </summary>
    Private Sub PictureBox17_Click(sender As Object, e As EventArgs) Handles PictureBox17.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            PictureBox17.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox17.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Read by PrintPage for the frame at column 1 of row 3.
            strRGB(7) = pcw & "," & pcg & "," & pcb

        End If

    End Sub

    ''' <summary>
    ''' Frame colour for cell 8, stored in strRGB(8).
    ''' </summary>
    Private Sub PictureBox18_Click(sender As Object, e As EventArgs) Handles PictureBox18.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            PictureBox18.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox18.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Read by PrintPage for the frame at column 2 of row 3.
            strRGB(8) = pcw & "," & pcg & "," & pcb

        End If

    End Sub

    ''' <summary>
    ''' A click on the board itself, outside the cells, chooses the page colour: the board and the
    ''' title box take it, as Start sets them together, and PrintPage fills the page with strRGB(0).
    ''' </summary>
    Private Sub FormB10_Click(sender As Object, e As EventArgs) Handles Me.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            Me.BackColor = ColorDialog1.Color
            FormBc01.RichTextBox1.BackColor = ColorDialog1.Color

            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With

            ' Example: choosing pure black stores "0,0,0", which PrintPage parses back to 0, 0, 0
            ' for the page fill.
            strRGB(0) = R & "," & G & "," & B

        End If

    End Sub


    ''' <summary>
    ''' Draws the whole board on one page: the page fill, the title image, each cell's frame and
    ''' picture in row order, then the credit line. The print Graphics uses its default page units,
    ''' hundredths of an inch, so the 250-unit grid step is 2.5 inches.
    ''' </summary>
    Public Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) _
        Handles PrintDocument1.PrintPage


        Dim imgA01, imgA02, imgA03, imgA04, imgA05, imgA06, imgA07, imgA08, imgA09 As Image

        ' Each frame is 228 units square, 22 less than the 250 step, which leaves a 22-unit gap
        ' between neighbouring frames.
        Dim BorderWidth As Integer = 228
        Dim BorderHeight As Integer = 228


        Dim marginModify As Single
        ' When Form2.TextBox_PDF holds "1", every column, the title and the credit move 15 units
        ' to the right; rows are not shifted.
        If Form2.TextBox_PDF.Text = "1" Then
            marginModify = 15
        Else
            marginModify = 0
        End If

        'Figure out the new coordinates for the current
        'card face. (Row, column).
        Dim newX1 As Single = 43 + marginModify
        ' Columns start 250 apart and rows likewise. Frames start 10 units left of and above these
        ' points, and pictures start 5 units left of and above them.
        Dim newX2 As Single = 293 + marginModify
        Dim newX3 As Single = 543 + marginModify

        Dim newY1 As Single = 50
        Dim newY2 As Single = 300
        Dim newY3 As Single = 550

        ' Each picture prints at 2.1 times its on-screen cell size, taken from PictureBox1 for all
        ' nine. A 104-pixel cell gives 218.4 units, so the picture spans x-5 to x+213.4 inside a
        ' frame that spans x-10 to x+218.
        Dim cardWidth As Single = 2.1
        Dim cardHeight As Single = 2.1

        Dim newWidth As Single = PictureBox1.Width * cardWidth
        Dim newHeight As Single = PictureBox1.Height * cardHeight

        Dim intR, intG, intB As Integer

        ' strWk(1) and strWk(2) hold the zero-based positions of the first and last comma, and
        ' iiMax the text length.
        Dim strWk(2) As Integer
        Dim iiStart, iiLast, iiMax As Integer

        strWk(1) = strRGB(0).IndexOf(",")
        strWk(2) = strRGB(0).LastIndexOf(",")
        iiMax = strRGB(0).Length

        ' Mid counts from 1, so each start is one more than a zero-based position. For
        ' "255,128,0": the commas are at 3 and 7 and the length is 9. R is Mid from 1 for 3 = 255,
        ' G is Mid from 5 for 3 = 128, and B is Mid from 9 for 1 = 0.
        intR = Mid(strRGB(0), 1, strWk(1))
        intG = Mid(strRGB(0), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(0), strWk(2) + 2, iiMax - strWk(2) - 1)

        ' The substrings become Integers by implicit conversion before FromArgb builds the opaque
        ' colour.
        Dim fillcolor1 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' The page is filled first so that everything else paints over it.
        e.Graphics.FillRectangle(fillcolor1, 0, 0, 1500, 2150)

        ' FromFile keeps TextTitle.png open until the Dispose after all drawing.
        Dim imgTextTitle As Image = Image.FromFile("c:\weldatec-mimenix\cbpic\b10\TextTitle.png")
        ' With no shift, the title sits at 33,800 and measures 724 by 250. It starts below the
        ' bottom row, whose frames end at 768, and spans nearly the grid's width of 33 to 761.
        e.Graphics.DrawImage(imgTextTitle, newX1 - 10, newY1 + 750, 724, 250)

        strWk(1) = strRGB(1).IndexOf(",")
        strWk(2) = strRGB(1).LastIndexOf(",")
        iiMax = strRGB(1).Length

        intR = Mid(strRGB(1), 1, strWk(1))
        intG = Mid(strRGB(1), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(1), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor2 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' The frame colour goes down first as a 228 square. The picture drawn 5 units inside it
        ' leaves a coloured border.
        e.Graphics.FillRectangle(fillcolor2, newX1 - 10, newY1 - 10, BorderWidth, BorderHeight)
        imgA01 = PictureBox1.Image

        If Not imgA01 Is Nothing Then
            e.Graphics.DrawImage(imgA01, newX1 - 5, newY1 - 5, newWidth, newHeight)
        Else
            ' An empty cell is painted white across the same rectangle, so its frame colour never
            ' shows in print.
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX1 - 10, newY1 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(2).IndexOf(",")
        strWk(2) = strRGB(2).LastIndexOf(",")
        iiMax = strRGB(2).Length

        intR = Mid(strRGB(2), 1, strWk(1))
        intG = Mid(strRGB(2), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(2), strWk(2) + 2, iiMax - strWk(2) - 1)

        ' Cell 2 goes in the middle column of the top row and follows the same fill-then-picture
        ' order.
        Dim fillcolor4 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        e.Graphics.FillRectangle(fillcolor4, newX2 - 10, newY1 - 10, BorderWidth, BorderHeight)
        imgA02 = PictureBox2.Image

        If Not imgA02 Is Nothing Then
            e.Graphics.DrawImage(imgA02, newX2 - 5, newY1 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX2 - 10, newY1 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(3).IndexOf(",")
        strWk(2) = strRGB(3).LastIndexOf(",")
        iiMax = strRGB(3).Length

        intR = Mid(strRGB(3), 1, strWk(1))
        intG = Mid(strRGB(3), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(3), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor5 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' Cell 3, right column of the top row.
        e.Graphics.FillRectangle(fillcolor5, newX3 - 10, newY1 - 10, BorderWidth, BorderHeight)
        imgA03 = PictureBox3.Image

        If Not imgA03 Is Nothing Then
            e.Graphics.DrawImage(imgA03, newX3 - 5, newY1 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX3 - 10, newY1 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(4).IndexOf(",")
        strWk(2) = strRGB(4).LastIndexOf(",")
        iiMax = strRGB(4).Length

        intR = Mid(strRGB(4), 1, strWk(1))
        intG = Mid(strRGB(4), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(4), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor6 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' Cell 4 starts the middle row at newY2 = 300.
        e.Graphics.FillRectangle(fillcolor6, newX1 - 10, newY2 - 10, BorderWidth, BorderHeight)

        imgA04 = PictureBox4.Image

        If Not imgA04 Is Nothing Then
            e.Graphics.DrawImage(imgA04, newX1 - 5, newY2 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX1 - 10, newY2 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(5).IndexOf(",")
        strWk(2) = strRGB(5).LastIndexOf(",")
        iiMax = strRGB(5).Length

        intR = Mid(strRGB(5), 1, strWk(1))
        intG = Mid(strRGB(5), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(5), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor7 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' Cell 5, the centre.
        e.Graphics.FillRectangle(fillcolor7, newX2 - 10, newY2 - 10, BorderWidth, BorderHeight)
        imgA05 = PictureBox5.Image

        If Not imgA05 Is Nothing Then
            e.Graphics.DrawImage(imgA05, newX2 - 5, newY2 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX2 - 10, newY2 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(6).IndexOf(",")
        strWk(2) = strRGB(6).LastIndexOf(",")
        iiMax = strRGB(6).Length

        intR = Mid(strRGB(6), 1, strWk(1))
        intG = Mid(strRGB(6), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(6), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor8 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' Cell 6, right column of the middle row.
        e.Graphics.FillRectangle(fillcolor8, newX3 - 10, newY2 - 10, BorderWidth, BorderHeight)
        imgA06 = PictureBox6.Image

        If Not imgA06 Is Nothing Then
            e.Graphics.DrawImage(imgA06, newX3 - 5, newY2 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX3 - 10, newY2 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(7).IndexOf(",")
        strWk(2) = strRGB(7).LastIndexOf(",")
        iiMax = strRGB(7).Length

        intR = Mid(strRGB(7), 1, strWk(1))
        intG = Mid(strRGB(7), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(7), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor9 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' Cell 7 starts the bottom row at newY3 = 550, whose frames end at 768, above the title at
        ' 800.
        e.Graphics.FillRectangle(fillcolor9, newX1 - 10, newY3 - 10, BorderWidth, BorderHeight)
        imgA07 = PictureBox7.Image

        If Not imgA07 Is Nothing Then
            e.Graphics.DrawImage(imgA07, newX1 - 5, newY3 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX1 - 10, newY3 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(8).IndexOf(",")
        strWk(2) = strRGB(8).LastIndexOf(",")
        iiMax = strRGB(8).Length

        intR = Mid(strRGB(8), 1, strWk(1))
        intG = Mid(strRGB(8), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(8), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor10 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' Cell 8, middle column of the bottom row.
        e.Graphics.FillRectangle(fillcolor10, newX2 - 10, newY3 - 10, BorderWidth, BorderHeight)
        imgA08 = PictureBox8.Image

        If Not imgA08 Is Nothing Then
            e.Graphics.DrawImage(imgA08, newX2 - 5, newY3 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX2 - 10, newY3 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If

        strWk(1) = strRGB(9).IndexOf(",")
        strWk(2) = strRGB(9).LastIndexOf(",")
        iiMax = strRGB(9).Length

        intR = Mid(strRGB(9), 1, strWk(1))
        intG = Mid(strRGB(9), strWk(1) + 2, strWk(2) - strWk(1) - 1)
        intB = Mid(strRGB(9), strWk(2) + 2, iiMax - strWk(2) - 1)

        Dim fillcolor11 As New SolidBrush(System.Drawing.Color.FromArgb(intR, intG, intB))

        ' Cell 9, right column of the bottom row.
        e.Graphics.FillRectangle(fillcolor11, newX3 - 10, newY3 - 10, BorderWidth, BorderHeight)
        imgA09 = PictureBox9.Image

        If Not imgA09 Is Nothing Then
            e.Graphics.DrawImage(imgA09, newX3 - 5, newY3 - 5, newWidth, newHeight)
        Else
            Dim fillcolor3 As New SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(fillcolor3, newX3 - 10, newY3 - 10, BorderWidth, BorderHeight)
            fillcolor3.Dispose()
        End If


        ' The title image and the frame brushes are released once all drawing is done; the white
        ' brushes were disposed inside their own branches.
        imgTextTitle.Dispose()
        fillcolor1.Dispose()
        fillcolor2.Dispose()
        fillcolor4.Dispose()
        fillcolor5.Dispose()
        fillcolor6.Dispose()
        fillcolor7.Dispose()
        fillcolor8.Dispose()
        fillcolor9.Dispose()
        fillcolor10.Dispose()
        fillcolor11.Dispose()

        ' Form2.credit supplies the text and Form2.fnt the font, placed 400 units across, plus the
        ' shift, and 1100 down, below the title, which ends at 1050.
        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 400 + marginModify, 1100)

        ' False ends the print job after this single page.
        e.HasMorePages = False


    End Sub

    ''' <summary>
    ''' Opens FormBc01, whose RichTextBox1 holds the title text that Start captured and whose
    ''' background follows the page colour.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click

        FormBc01.Show()

    End Sub

    ''' <summary>
    ''' Drop handler for cell 8, using Image08.png and ImageFileName(8).
    ''' </summary>
    Private Sub PictureBox8_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox8.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)


        With PictureBox8
            .SizeMode = PictureBoxSizeMode.Zoom

            If intMove = 1 Then

                ' A move onto cell 8 from cell 8 itself puts the same picture back, since
                ' QueryContinueDrag emptied the cell first, so nothing is disposed.
                SChangeImage(Me.PictureBox8, e.Data.GetData(DataFormats.Bitmap))
                CheckPic()

                If ImageFileName(0) <> "" Then
                    ImageFileName(8) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox8, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        ' Saved under cell 8's number before the reload, so the cell's picture
                        ' also exists on disk.
                        PictureBox8.Image.Save(strPath0 & "Image08.png")
                        PictureBox8.Image.Dispose()
                        PictureBox8.Image = Nothing
                        PictureBox8.Image = CreateImage(strPath0 & "Image08.png")

                        ImageFileName(8) = My.Computer.Clipboard.GetText
                    End If

                    Exit Sub

                End If

                Exit Sub

            End If

        End With
1000:
            PictureBox8.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image08.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If


    End Sub
    ''' <summary>
    ''' Decides the cursor effect for cell 8 after a fresh download attempt, in the same order as
    ''' the other cells.
    ''' </summary>
    Private Sub PictureBox8_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox8.DragEnter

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
    ''' Cell 8 is emptied only when the drop happens during a move that started here.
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
    ''' Cell 8 is the middle column of the bottom row in print.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown

        If Not PictureBox8.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    Private Sub PictureBox8_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox8.Image
            ' Everything after this line runs only once the drag over the grid has finished.
            PictureBox8.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub


    ''' <summary>
    ''' Drop handler for cell 9, using Image09.png and ImageFileName(9).
    ''' </summary>
    Private Sub PictureBox9_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox9.DragDrop

        On Error GoTo 1000

        Dim sTempFileArr As String() = e.Data.GetData(DataFormats.FileDrop, False)


        With PictureBox9

            .SizeMode = PictureBoxSizeMode.Zoom

            If intMove = 1 Then

                ' CheckPic after the swap finds the emptied source cell and hands its name to slot
                ' 9 below.
                SChangeImage(Me.PictureBox9, e.Data.GetData(DataFormats.Bitmap))

                CheckPic()
                If ImageFileName(0) <> "" Then
                    ImageFileName(9) = ImageFileName(0)
                End If

            Else

                If intMove = 0 Then

                    If intDrag = 1 Then

                        SChangeImage(Me.PictureBox9, Image.FromFile(strFilePic))

                        wvFaleName = Nothing
                        intDrag = 0

                        ' Image09.png is overwritten by each outside drop onto cell 9.
                        PictureBox9.Image.Save(strPath0 & "Image09.png")
                        PictureBox9.Image.Dispose()
                        PictureBox9.Image = Nothing
                        PictureBox9.Image = CreateImage(strPath0 & "Image09.png")

                        ImageFileName(9) = My.Computer.Clipboard.GetText

                    End If

                    Exit Sub

                End If

                Exit Sub

            End If
        End With
1000:
            PictureBox9.SizeMode = PictureBoxSizeMode.Zoom

            strPath00 = strPath0 & "image09.png"
            boolFile_Exists = System.IO.File.Exists(strPath00)

            If boolFile_Exists = True Then
                My.Computer.FileSystem.DeleteFile(strPath00)
            End If


    End Sub
    ''' <summary>
    ''' Example: a move from cell 3 over cell 9 gives Move because the data offers Bitmap; if the
    ''' picture is dropped here, cell 9's DragDrop takes the move branch.
    ''' </summary>
    Private Sub PictureBox9_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox9.DragEnter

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
    ''' Cell 9 is emptied only when the drop happens during a move that started here.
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
    ''' Cell 9 is the right column of the bottom row in print.
    ''' </summary>
    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown

        If Not PictureBox9.Image Is Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If

    End Sub
    Private Sub PictureBox9_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseMove

        If intDelete = 1 Then
            Exit Sub
        End If

        If MouseIsDown Then
            Dim imgDrag As Image = PictureBox9.Image
            ' On return, CheckPic and DisposeIfDetached settle the name and the picture, whichever
            ' cell or place the drop reached.
            PictureBox9.DoDragDrop(imgDrag, DragDropEffects.Copy Or DragDropEffects.Move)
            CheckPic()
            DisposeIfDetached(imgDrag)
        End If

        MouseIsDown = False
        intMove = 0
        intDelete = 0

    End Sub

    ''' <summary>
    ''' Frame colour for cell 9, stored in strRGB(9).
    ''' </summary>
    Private Sub PictureBox19_Click(sender As Object, e As EventArgs) Handles PictureBox19.Click

        Dim result As DialogResult = ColorDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox19.BackColor = ColorDialog1.Color
        End If

        If result = Windows.Forms.DialogResult.OK Then
            PictureBox19.BackColor = ColorDialog1.Color

            Dim pcw, pcg, pcb As Byte
            With ColorDialog1
                pcw = .Color.R
                pcg = .Color.G
                pcb = .Color.B
            End With

            ' Read by PrintPage for the last frame, at column 3 of row 3.
            strRGB(9) = pcw & "," & pcg & "," & pcb

        End If


    End Sub

End Class
