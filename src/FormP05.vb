''' <summary>
''' Lays out a printable page of up to four pictures, each on a chosen background color, under a
''' title rendered from a rich-text box on FormBc02 and above a credit line from Form2. Load calls
''' Start, which sets the working folders and default gray colors and renders the title to TextTitle
''' png and rtf files. Load then calls ImageDelete, which empties every box and resets the drag
''' flags. Pictures arrive by drag and drop: DragEnter downloads the file named by the clipboard
''' text into pic.png and DragDrop loads it into the slot. A drag from one filled box to another
''' moves the image and its name, coordinated by the shared fields intMove, intDrag and
''' ImageFileName. Swatch clicks store colors as "R,G,B" text in strRGB, which
''' PrintDocument1_PrintPage parses when drawing.
''' </summary>
Public Class FormP05
    ''' <summary>
    ''' 1 while a drag that started inside one of the four picture boxes is in progress (set by
    ''' MouseDown, cleared by MouseMove after DoDragDrop returns); 0 means a drop comes from outside
    ''' the form.
    ''' </summary>
    Dim intMove As Integer
    ''' <summary>
    ''' Reset to 0 by MouseDown, MouseMove and ImageDelete; MouseMove returns at once while it is 1.
    ''' </summary>
    Dim intDelete As Integer
    ''' <summary>
    ''' URL built by GetimgFileName from the catalogue setting and the clipboard text; cleared once
    ''' a drop has used the downloaded file.
    ''' </summary>
    Dim wvFaleName As String
    ''' <summary>
    ''' Set by MouseDown on a filled box so the next MouseMove starts a drag; MouseMove clears it
    ''' every time, so one press starts at most one drag.
    ''' </summary>
    Dim MouseIsDown As Boolean = False
    ''' <summary>
    ''' 1 when pic.png holds a download ready to drop (set by ImageDelete and by every
    ''' GetimgFileName call), 0 once a DragDrop handler has placed it, so a second drop without a
    ''' new DragEnter does not load it again.
    ''' </summary>
    Dim intDrag As Integer
    ''' <summary>
    ''' Local file each download is written to: pic.png in the temporary folder strPath0,
    ''' overwritten every time.
    ''' </summary>
    Dim strFilePic As String
    Dim strPath0 As String
    ''' <summary>
    ''' Scratch path of the per-slot copy that each DragDrop handler deletes after reloading it.
    ''' </summary>
    Dim strPath00 As String
    Dim strPathMain As String
    Dim boolFile_Exists As Boolean
    ''' <summary>
    ''' Background color of slots 1 to 4 as text "R,G,B"; index 0 is not used here. Start sets each
    ''' to "210,210,210", the swatch click handlers overwrite it and PrintPage parses it back.
    ''' </summary>
    Public strRGB(4) As String
    ''' <summary>
    ''' Clipboard name of the picture in slots 1 to 4; index 0 is the hand-off slot CheckPic fills
    ''' so a moved picture's name can follow it into its new box.
    ''' </summary>
    Public ImageFileName(4) As String
    ''' <summary>
    ''' Returns a Bitmap copy so the file is closed when the call returns: Image.FromStream needs
    ''' its stream while the image lives, so the copy is taken before both are released. The
    ''' DragDrop handlers rely on this to delete the ImageNN.png file right after reloading it.
    ''' </summary>
    Public Shared Function CreateImage(filename As String) As Image
        Dim fs As New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim src As Image = Image.FromStream(fs)
        Dim img As Image = New Bitmap(src)
        src.Dispose()
        fs.Close()
        Return img
    End Function
    ''' <summary>
    ''' Disposes each of the five box images before clearing it so its bitmap memory is released,
    ''' then resets the drag flags with intDrag at 1, the state GetimgFileName also leaves.
    ''' </summary>
    Sub ImageDelete()
        If PictureBox0.Image IsNot Nothing Then
            PictureBox0.Image.Dispose()
            PictureBox0.Image = Nothing
        End If
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        If PictureBox2.Image IsNot Nothing Then
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing
        End If
        If PictureBox3.Image IsNot Nothing Then
            PictureBox3.Image.Dispose()
            PictureBox3.Image = Nothing
        End If
        If PictureBox4.Image IsNot Nothing Then
            PictureBox4.Image.Dispose()
            PictureBox4.Image = Nothing
        End If
        Dim myIndex As Integer = 0
        intMove = 0
        intDelete = 0
        intDrag = 1
    End Sub
    ''' <summary>
    ''' Called from every DragEnter: takes the clipboard text as a file name under the catalogue
    ''' setting's png_files path, downloads it into pic.png and marks it ready with intDrag = 1.
    ''' Example: clipboard text "a.png" gives CatalogueFolder &amp; "png_files/a.png", so the
    ''' setting supplies everything before png_files/ and the whole text must be an absolute URI for
    ''' System.Uri to accept it.
    ''' </summary>
    Sub GetimgFileName()
        intDrag = 1
        wvFaleName = My.Settings.CatalogueFolder & "png_files/" + My.Computer.Clipboard.GetText
        strFilePic = strPath0 + "pic.png"
        Dim wc As System.Net.WebClient = Nothing
        Dim uri As New System.Uri(wvFaleName)
        wc = New System.Net.WebClient
        ' The download finishes before this method returns; the drop handler loads strFilePic
        ' later, and any failure there is caught by its On Error jump.
        Try
            wc.DownloadFile(uri, strFilePic)
        Catch ex As System.Net.WebException
        End Try
        wc.Dispose()
    End Sub
    ''' <summary>
    ''' Setup run from Load before ImageDelete: places the form, fixes the working folders, enables
    ''' dropping on the four picture slots (not the title box PictureBox0) and gives every slot the
    ''' default gray 210,210,210 both as swatch color and as strRGB text.
    ''' </summary>
    Sub Start()
        Me.Left = 600
        Me.Top = 10
        strPathMain = "C:\weldatec-mimenix\"
        strPath0 = strPathMain & "cbpic\temporary\"
        PictureBox1.AllowDrop = True
        PictureBox2.AllowDrop = True
        PictureBox3.AllowDrop = True
        PictureBox4.AllowDrop = True
        ' Written in the same "R,G,B" text form the swatch handlers use, since PrintPage parses
        ' this text rather than reading the swatch colors.
        strRGB(1) = 210 & "," & 210 & "," & 210
        strRGB(2) = 210 & "," & 210 & "," & 210
        strRGB(3) = 210 & "," & 210 & "," & 210
        strRGB(4) = 210 & "," & 210 & "," & 210
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.BackColor = Color.FromArgb(255, 255, 255)
        PictureBox11.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox12.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox13.BackColor = Color.FromArgb(210, 210, 210)
        PictureBox14.BackColor = Color.FromArgb(210, 210, 210)
        Form2.strKubun = "new"
        ' Sized to the same 804 by 92 that PictureBox0_Click uses before the box is captured.
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 92
        FormBc02.RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        FormBc02.RichTextBox1.LanguageOption = RichTextBoxLanguageOptions.UIFonts
        ' Renders the title box to TextTitle0 png and rtf, then copies both over TextTitle.*, the
        ' file PrintPage reads; passing True lets the copy replace a title from an earlier run.
        FormBc02.SaveControlImage(FormBc02.RichTextBox1, "c:\weldatec-mimenix\cbpic\p05\TextTitle0.png")
        FormBc02.RichTextBox1.SaveFile("c:\weldatec-mimenix\cbpic\p05\TextTitle0.rtf", System.Windows.Forms.RichTextBoxStreamType.RichText)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p05\TextTitle0.rtf", "c:\weldatec-mimenix\cbpic\p05\TextTitle.rtf", True)
        System.IO.File.Copy("c:\weldatec-mimenix\cbpic\p05\TextTitle0.png", "c:\weldatec-mimenix\cbpic\p05\TextTitle.png", True)
    End Sub
    ''' <summary>
    ''' Finds a slot whose name is recorded but whose box is now empty (the source of a drag move,
    ''' emptied by its QueryContinueDrag handler), moves that name into ImageFileName(0) and blanks
    ''' the slot. Slot 0 is reset first so it stays empty when nothing matches; if several match,
    ''' the highest-numbered wins. Example: dragging from box 2 to box 4 leaves name(2) set with
    ''' PictureBox2 empty, so name(0) gets it and PictureBox4_DragDrop copies it into name(4).
    ''' </summary>
    Sub CheckPic()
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
    End Sub
    ''' <summary>
    ''' Assigns the new image before disposing the old one, so the box never holds a disposed
    ''' bitmap; passing no image just disposes and clears.
    ''' </summary>
    Shared Sub SChangeImage(ByVal myPictureBox As PictureBox, Optional ByVal newImage As Image = Nothing)
        With myPictureBox
            If .Image IsNot Nothing Then
                Dim dispImg As Image = .Image
                .Image = newImage
                dispImg.Dispose()
                dispImg = Nothing
            Else
                .Image = newImage
            End If
        End With
    End Sub
    ''' <summary>
    ''' Draws one page: a white 600 by 400 background, the title image across the top, a 2 by 2 grid
    ''' of colored squares with each slot's picture inset on top, and the credit line. Every x
    ''' position is shifted right by ori.
    ''' </summary>
    Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim intSize As Integer = 124 '写真ボックス　大きさ調整
        Dim intSize0 As Integer = 124 '写真ボックス　大きさ調整
        Dim sngSize As Single
        Dim sngSize0 As Single
        Dim i, R, G, B As Integer
        Dim aRGB(2) As Integer

        Dim ori, mati As Single
        Dim sngImageMulX, sngImageMulY As Single
        Dim intPDF As Single

        ' A "1" in Form2's PDF box moves the whole layout 15 units right, the credit line
        ' included.
        If Form2.TextBox_PDF.Text = "1" Then intPDF = 15 Else intPDF = 0

        ori = 0 + intPDF
        mati = 0
        sngImageMulX = 1.2
        sngImageMulY = 1.2

        ' All four pictures are drawn at 1.2 times the on-screen size of PictureBox11, whatever
        ' their own proportions.
        sngSize0 = PictureBox11.Width * sngImageMulX
        sngSize = PictureBox11.Height * sngImageMulY
        Dim hBrush As New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
        e.Graphics.FillRectangle(hBrush, 0, 0, 600, 400) '余白調整

        ' Read from the TextTitle.png Start wrote and disposed at the end of the page, so the file
        ' is not held open for the next File.Copy over it; drawing into 500 by 57 stretches it to
        ' that box.
        Dim myImage As Image = Image.FromFile("c:\weldatec-mimenix\cbpic\p05\TextTitle.png")
        e.Graphics.DrawImage(myImage, ori + 30, mati + 15, 500, 57)

        '/////////////////////////////////////////一つめ////////////////////////////////////////////////
        aRGB(1) = strRGB(1).IndexOf(",")
        aRGB(2) = strRGB(1).LastIndexOf(",")
        i = strRGB(1).Length
        ' Splits "R,G,B" at the first and last comma; IndexOf is 0-based and Mid is 1-based, hence
        ' the +2. Example "0,128,255": commas at 1 and 5, length 9, so R = Mid(s,1,1) = "0", G =
        ' Mid(s,3,3) = "128", B = Mid(s,7,3) = "255". CInt throws on anything but three numbers.
        R = CInt(Mid(strRGB(1), 1, aRGB(1)))
        G = CInt(Mid(strRGB(1), aRGB(1) + 2, aRGB(2) - aRGB(1) - 1))
        B = CInt(Mid(strRGB(1), aRGB(2) + 2, i - aRGB(2) - 1))
        Dim hBrush0 As New System.Drawing.SolidBrush(Color.FromArgb(R, G, B))
        ' Slot 1: a 124-unit square at (130,75); the picture is inset 5 units from its corner.
        e.Graphics.FillRectangle(hBrush0, ori + 130, mati + 75, intSize, intSize0)
        Dim myImage3 As Image = PictureBox1.Image
        If myImage3 IsNot Nothing Then
            e.Graphics.DrawImage(myImage3, ori + 135, mati + 80, sngSize0, sngSize)
        Else
            ' With no picture the colored square is painted over in white, so an empty slot prints
            ' blank whatever color was chosen.
            Dim hBrushx As New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(hBrushx, ori + 130, mati + 75, intSize, intSize0)
            hBrushx.Dispose()
        End If
        '/////////////////////////////////////////二つめ////////////////////////////////////////////////
        aRGB(1) = strRGB(2).IndexOf(",")
        ' Slot 2: same parsing and drawing, square at (310,75).
        aRGB(2) = strRGB(2).LastIndexOf(",")
        i = strRGB(2).Length
        R = CInt(Mid(strRGB(2), 1, aRGB(1)))
        G = CInt(Mid(strRGB(2), aRGB(1) + 2, aRGB(2) - aRGB(1) - 1))
        B = CInt(Mid(strRGB(2), aRGB(2) + 2, i - aRGB(2) - 1))
        Dim hBrush2 As New System.Drawing.SolidBrush(Color.FromArgb(R, G, B))
        e.Graphics.FillRectangle(hBrush2, ori + 310, mati + 75, intSize, intSize0)
        Dim myImage4 As Image = PictureBox2.Image
        If myImage4 IsNot Nothing Then
            e.Graphics.DrawImage(myImage4, ori + 315, mati + 80, sngSize0, sngSize)
        Else
            Dim hBrushx As New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(hBrushx, ori + 310, mati + 75, intSize, intSize0)
            hBrushx.Dispose()
        End If
        '////////////////////////////////////////三つめ/////////////////////////////////////////////////
        aRGB(1) = strRGB(3).IndexOf(",")
        ' Slot 3: square at (130,215), below slot 1.
        aRGB(2) = strRGB(3).LastIndexOf(",")
        i = strRGB(3).Length
        R = CInt(Mid(strRGB(3), 1, aRGB(1)))
        G = CInt(Mid(strRGB(3), aRGB(1) + 2, aRGB(2) - aRGB(1) - 1))
        B = CInt(Mid(strRGB(3), aRGB(2) + 2, i - aRGB(2) - 1))
        Dim hBrush8 As New System.Drawing.SolidBrush(Color.FromArgb(R, G, B))
        e.Graphics.FillRectangle(hBrush8, ori + 130, mati + 215, intSize, intSize0)
        Dim myImage6 As Image = PictureBox3.Image
        If myImage6 IsNot Nothing Then
            e.Graphics.DrawImage(myImage6, ori + 135, mati + 220, sngSize0, sngSize)
        Else
            Dim hBrushx As New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(hBrushx, ori + 130, mati + 215, intSize, intSize0)
            hBrushx.Dispose()
        End If
        '////////////////////////////////////////四つめ/////////////////////////////////////////////////
        aRGB(1) = strRGB(4).IndexOf(",")
        ' Slot 4: square at (310,215), below slot 2.
        aRGB(2) = strRGB(4).LastIndexOf(",")
        i = strRGB(4).Length
        R = CInt(Mid(strRGB(4), 1, aRGB(1)))
        G = CInt(Mid(strRGB(4), aRGB(1) + 2, aRGB(2) - aRGB(1) - 1))
        B = CInt(Mid(strRGB(4), aRGB(2) + 2, i - aRGB(2) - 1))
        Dim hBrush7 As New System.Drawing.SolidBrush(Color.FromArgb(R, G, B))
        e.Graphics.FillRectangle(hBrush7, ori + 310, mati + 215, intSize, intSize0)
        Dim myImage5 As Image = PictureBox4.Image
        If myImage5 IsNot Nothing Then
            e.Graphics.DrawImage(myImage5, ori + 315, mati + 220, sngSize0, sngSize)
        Else
            Dim hBrushx As New System.Drawing.SolidBrush(Color.FromArgb(255, 255, 255))
            e.Graphics.FillRectangle(hBrushx, ori + 310, mati + 215, intSize, intSize0)
            hBrushx.Dispose()
        End If
        ' Only the brushes and the title image are released; the picture box images are borrowed
        ' and stay with their boxes.
        hBrush.Dispose()
        hBrush0.Dispose()
        hBrush2.Dispose()
        hBrush8.Dispose()
        hBrush7.Dispose()
        myImage.Dispose()
        '/////////////////////////////////////////////////////////////////////////////////////

        e.Graphics.DrawString(Form2.credit, Form2.fnt, Brushes.Black, 187 + intPDF, 345)

        ' Credit text and font come from Form2; HasMorePages = False ends the job after this one
        ' page.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Two kinds of drop, told apart by intMove. Inside the form (intMove = 1) the dragged Bitmap
    ''' goes into this box and CheckPic hands over the source slot's name. From outside (intMove =
    ''' 0, intDrag = 1) the pic.png that DragEnter downloaded is loaded, saved as Image01.png,
    ''' reloaded through CreateImage, and the clipboard text becomes this slot's name.
    ''' </summary>
    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        ' Any error jumps to L0, skipping the rest of the load but still running the cleanup
        ' below.
        On Error GoTo L0
        Dim strFilePaths() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox1
            If intMove = 1 Then
                SChangeImage(PictureBox1, e.Data.GetData(DataFormats.Bitmap))
                Call CheckPic()
                ' Taken over only when CheckPic found a name; otherwise this slot keeps the name
                ' it had.
                If ImageFileName(0) <> "" Then
                    ImageFileName(1) = ImageFileName(0)
                End If
            Else
                If intMove = 0 Then
                    If intDrag = 1 Then
                        ' Image.FromFile keeps pic.png open; saving a copy, disposing and
                        ' reloading through CreateImage releases it so the next download can
                        ' overwrite pic.png.
                        SChangeImage(PictureBox1, Image.FromFile(strFilePic))
                        wvFaleName = Nothing
                        ' Marks the download as used so a second drop without a new DragEnter
                        ' loads nothing.
                        intDrag = 0
                        PictureBox1.Image.Save(strPath0 & "Image01.png")
                        PictureBox1.Image.Dispose()
                        PictureBox1.Image = Nothing
                        PictureBox1.Image = CreateImage(strPath0 & "Image01.png")
                        ' Reads the clipboard again, so the slot name is the bare text
                        ' GetimgFileName appended to the folder, not the full URL.
                        ImageFileName(1) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With
' Reached after a normal run and from the error jump. Windows file names ignore case, so
' image01.png is the Image01.png saved above; it can be deleted because CreateImage closed it.
L0:
1000:
        Me.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image01.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every drag entering the box and starts a download from the clipboard name each time,
    ''' before the drop effect is chosen. Outside drags are offered Copy; a drag started inside the
    ''' form (intMove = 1) is offered Move only if it carries a Bitmap.
    ''' </summary>
    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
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
    ''' On the source box: when the button is released, an internal drag empties this box so the
    ''' image moves instead of being copied; the target's DragDrop then places the same image object
    ''' in its own box, which is why it is not disposed here.
    ''' </summary>
    Private Sub PictureBox1_QueryContinueDrag1(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox1.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox1.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only a filled box can start a drag; this arms MouseMove and marks the coming drag as
    ''' internal.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If PictureBox1.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' DoDragDrop blocks until the drop or cancel finishes, so CheckPic and the flag resets run
    ''' after the whole move; a move without an armed press just clears the flags.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown Then
            PictureBox1.DoDragDrop(PictureBox1.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub
    ''' <summary>
    ''' Same as PictureBox1_DragDrop, for slot 2 and Image02.png.
    ''' </summary>
    Private Sub PictureBox2_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox2.DragDrop
        On Error GoTo L0
        Dim strFilePaths() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox2
            If intMove = 1 Then
                SChangeImage(PictureBox2, e.Data.GetData(DataFormats.Bitmap))
                Call CheckPic()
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
                        ImageFileName(2) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With
L0:
1000:
        Me.PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image02.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same rules as PictureBox1_DragEnter, including a fresh download on each entry.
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
    ''' Empties box 2 when an internal drag from it is dropped, as for box 1.
    ''' </summary>
    Private Sub PictureBox2_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox2.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox2.Image = Nothing
        End If
    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        If PictureBox2.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same drag start as box 1, using PictureBox2's image.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown Then
            PictureBox2.DoDragDrop(PictureBox2.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Picks slot 1's background: the swatch shows the color and strRGB(1) stores it as text, e.g.
    ''' R 0, G 128, B 255 gives "0,128,255", the form PrintPage parses. Cancel leaves both
    ''' unchanged.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
        End If
        If dr = Windows.Forms.DialogResult.OK Then
            PictureBox11.BackColor = ColorDialog1.Color
            Dim R, G, B As Byte
            With ColorDialog1
                R = .Color.R
                G = .Color.G
                B = .Color.B
            End With
            strRGB(1) = R & "," & G & "," & B
        End If
    End Sub

    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            PictureBox12.BackColor = ColorDialog1.Color
        End If
        If dr = Windows.Forms.DialogResult.OK Then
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
    ''' Opens the title editor on FormBc02 at the 804 by 92 size Start captured it at; PrintPage
    ''' draws the title from TextTitle.png, not from this box.
    ''' </summary>
    Private Sub PictureBox0_Click(sender As Object, e As EventArgs) Handles PictureBox0.Click
        FormBc02.RichTextBox1.Width = 804
        FormBc02.RichTextBox1.Height = 92
        FormBc02.Show()

    End Sub

    ''' <summary>
    ''' Same as PictureBox1_DragDrop, for slot 3 and Image03.png.
    ''' </summary>
    Private Sub PictureBox3_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox3.DragDrop
        On Error GoTo L0
        Dim strFilePaths() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox3
            If intMove = 1 Then
                SChangeImage(PictureBox3, e.Data.GetData(DataFormats.Bitmap))
                Call CheckPic()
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
                        ImageFileName(3) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With
L0:
1000:
        Me.PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image03.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same rules as PictureBox1_DragEnter, for box 3.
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
    ''' Empties box 3 when an internal drag from it is dropped.
    ''' </summary>
    Private Sub PictureBox3_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox3.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox3.Image = Nothing
        End If
    End Sub

    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        If PictureBox3.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same drag start as box 1, using PictureBox3's image.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown Then
            PictureBox3.DoDragDrop(PictureBox3.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub


    ''' <summary>
    ''' Slot 3 color, stored in strRGB(3) as for PictureBox11_Click.
    ''' </summary>
    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            PictureBox13.BackColor = ColorDialog1.Color
        End If
        If dr = Windows.Forms.DialogResult.OK Then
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
    ''' Same as PictureBox1_DragDrop, for slot 4 and Image04.png.
    ''' </summary>
    Private Sub PictureBox4_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox4.DragDrop
        On Error GoTo L0
        Dim strFilePaths() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        With PictureBox4
            If intMove = 1 Then
                SChangeImage(PictureBox4, e.Data.GetData(DataFormats.Bitmap))
                Call CheckPic()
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
                        ImageFileName(4) = My.Computer.Clipboard.GetText()
                    Else
                    End If
                End If
            End If
        End With
L0:
1000:
        Me.PictureBox4.SizeMode = PictureBoxSizeMode.Zoom
        strPath00 = strPath0 & "image04.png"
        boolFile_Exists = System.IO.File.Exists(strPath00)
        If boolFile_Exists = True Then
            My.Computer.FileSystem.DeleteFile(strPath00)
        End If
    End Sub

    ''' <summary>
    ''' Same rules as PictureBox1_DragEnter, for box 4.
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
    ''' Empties box 4 when an internal drag from it is dropped.
    ''' </summary>
    Private Sub PictureBox4_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles PictureBox4.QueryContinueDrag
        Console.WriteLine(e.Action.ToString())
        If e.Action = DragAction.Drop Then
            If intMove = 1 Then PictureBox4.Image = Nothing
        End If
    End Sub

    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        If PictureBox4.Image IsNot Nothing Then
            MouseIsDown = True
            intMove = 1
            intDelete = 0
        End If
    End Sub

    ''' <summary>
    ''' Same drag start as box 1, using PictureBox4's image.
    ''' </summary>
    Private Sub PictureBox4_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseMove
        If intDelete = 1 Then Exit Sub
        If MouseIsDown Then
            PictureBox4.DoDragDrop(PictureBox4.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            Call CheckPic()
        End If
        MouseIsDown = False
        intMove = 0
        intDelete = 0
    End Sub

    ''' <summary>
    ''' Slot 4 color, stored in strRGB(4) as for PictureBox11_Click.
    ''' </summary>
    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            PictureBox14.BackColor = ColorDialog1.Color
        End If
        If dr = Windows.Forms.DialogResult.OK Then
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
    ''' The title text is cleared before Start, so the title it renders and copies to TextTitle.*
    ''' starts blank; ImageDelete then empties the boxes and resets the drag flags.
    ''' </summary>
    Private Sub FormP05_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 600
        Me.Top = 10
        Me.BackColor = Color.FromArgb(255, 255, 255)
        FormBc02.RichTextBox1.Text = ""
        FormBc02.RichTextBox1.Text = Nothing
        Call Start()
        Call ImageDelete()
    End Sub
End Class
